' Lets the user resolve the condensed codes, units of measure and descriptions passed in as not in
' the database, and lists the missing part numbers read-only. Load lays out four FarPoint grids,
' attaches combo cell types and adds one row per missing item with action 1 (create). A replace
' row (action 2) must have an item picked in its available column. Cell-click and tab-validating
' handlers enforce this and set IsDataOK and CurrentTabPage, which the tab-change and Closing
' handlers use to keep the user on that tab. Confirming on close turns rows into ItemDataSet
' entries, read back through the Get properties.
Option Strict Off
Option Explicit On

Public Class FRM_PriceListChecking
    Inherits System.Windows.Forms.Form

#Region "Variables"


    'Collecteurs contenant || Collectors containing : 
    'Les Value et Libelle des condensés présents en base || The Value and Libelle of available condensers
    Private CondCollection As ArrayList

    'Les Value et Libelle des unités de mesures présentes en base || The Value and Libelle of available UO
    Private UOMCollection As ArrayList

    'Les Value et Libelle des Desc présents en base || The Value and Libelle of available Desc
    Private DescCollection As ArrayList

    'Les Value et Libelle des condensés manquant à la Price List || The Value and Libelle of the condenser that are missing
    Private PNManquants As ArrayList

    'Les Value et Libelle des condensés manquant à la base || The Value and Libelle of the condenser that are missing
    Private CondManquantes As ArrayList

    'Les Value et Libelle des Unités de mesure manquants à la base || The Value and Libelle of the UO that are missing
    Private UOMManquantes As ArrayList

    'Les Value et Libelle des textes manquants à la base || The Value and Libelle of the Texts that are missing
    Private DescManquantes As ArrayList

    'Contient les nvx Condensés récupérés ou créés par l'utilisateur || Collect the conden defined by the user
    Private CondChecked As New ArrayList

    'Contient les Unités de mesures récupérés ou créés par l'utilisateur || Collect the UO defined by the user
    Private UOMChecked As New ArrayList

    'Contient les textes mesures récupérés ou créés par l'utilisateur || Collect the Texts defined by the user
    Private DescChecked As New ArrayList


    ''' <summary>
    ''' Set to False only by a tab's Validating handler that finds a replace row with no pick. It
    ''' starts True in Load, so the form can close before any tab has been validated. Closing and
    ''' the tab-change handler read it to refuse leaving the faulty tab.
    ''' </summary>
    Private IsDataOK As Boolean
    ''' <summary>
    ''' The tab selected when a Validating handler last rejected its data. While IsDataOK is False,
    ''' Closing and TAB_PLC_SelectedIndexChanged switch back to it.
    ''' </summary>
    Private CurrentTabPage As TabPage

#End Region

    ''' <summary>
    ''' One resolved row handed to the caller. Index is the hidden INDEX cell, i.e. the Value of the
    ''' missing ListItem that AfficheInfos put in that row. ID is the picked existing item, or the
    ''' ID FRM_GeneralData reports for a created one. Libelle holds the created label and is empty
    ''' for replacements.
    ''' </summary>
    Public Structure ItemDataSet
        Dim Index As Integer
        Dim ID As Integer
        Dim Libelle As String
    End Structure

    ''' <summary>
    ''' Returns the list itself, not a copy. It stays empty unless the user answers Yes on close. It
    ''' then holds one entry per condensed-code row, except create rows whose FRM_GeneralData did
    ''' not end with OK.
    ''' </summary>
    Public ReadOnly Property GetCondChecked() As ArrayList
        Get
            Return CondChecked
        End Get
    End Property

    ''' <summary>
    ''' Same contract as GetCondChecked, for the unit-of-measure grid rows.
    ''' </summary>
    Public ReadOnly Property GetUOMChecked() As ArrayList
        Get
            Return UOMChecked
        End Get
    End Property

    ''' <summary>
    ''' Same contract as GetCondChecked, for the description grid rows.
    ''' </summary>
    Public ReadOnly Property GetDescChecked() As ArrayList
        Get
            Return DescChecked
        End Get
    End Property

    ''' <summary>
    ''' Stores the seven list references as given. The InBD lists become the available-item combos
    ''' in InitCombos. The NotInBD and PN lists are walked by Count in AfficheInfos, with each item
    ''' cast to SPM.ListItem, so they must be set and hold only ListItems before the form loads.
    ''' </summary>
    Public Sub New(ByVal CondInBD As ArrayList, ByVal UOMInBD As ArrayList, ByVal DescInBD As ArrayList, ByVal CondNotInBD As ArrayList, ByVal UOMNotInBD As ArrayList, ByVal DescNotInBD As ArrayList, ByVal PNNotInBD As ArrayList)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.CondCollection = CondInBD
        Me.UOMCollection = UOMInBD
        Me.DescCollection = DescInBD
        Me.CondManquantes = CondNotInBD
        Me.UOMManquantes = UOMNotInBD
        Me.DescManquantes = DescNotInBD
        Me.PNManquants = PNNotInBD

    End Sub


#Region "Composants||Components"

    Private WithEvents ComboSpreadPriceListCond As CSpreadCombo
    Private WithEvents ComboSpreadPriceListUOM As CSpreadCombo
    ''' <summary>
    ''' A single action combo offering 1 (create) and 2 (replace by) serves as the cell type of all
    ''' three action columns. The other three combos list the existing items of each kind.
    ''' </summary>
    Private WithEvents ComboSpreadPriceListAction As CSpreadCombo
    Private WithEvents ComboSpreadPriceListDesc As CSpreadCombo

#End Region

#Region "Constantes || Constants"

    'SpreadColumn  COND
    Private Const FPS_COL_COND_INDEX As Integer = 0
    Private Const FPS_COL_COND_LABEL As Integer = 1
    ''' <summary>
    ''' Holds the action code from ComboSpreadPriceListAction: 1 for create, 2 for replace by. Every
    ''' handler in the form compares cell values against these two numbers.
    ''' </summary>
    Private Const FPS_COL_COND_ACTION As Integer = 2
    ''' <summary>
    ''' Holds the value picked from the existing condensed codes, which Closing stores as the ID. It
    ''' is -1 while the row is on create, or after switching to replace before anything is picked.
    ''' </summary>
    Private Const FPS_COL_COND_AVAILCOND As Integer = 3

    'SpreadColumn  UOM
    Private Const FPS_COL_UOM_INDEX As Integer = 0
    Private Const FPS_COL_UOM_LABEL As Integer = 1
    Private Const FPS_COL_UOM_ACTION As Integer = 2
    Private Const FPS_COL_UOM_AVAILUOM As Integer = 3

    'SpreadColumn  DESC
    Private Const FPS_COL_DESC_INDEX As Integer = 0
    Private Const FPS_COL_DESC_LABEL As Integer = 1
    Private Const FPS_COL_DESC_ACTION As Integer = 2
    Private Const FPS_COL_DESC_AVAILDESC As Integer = 3

    'SpreadColumn  PN
    Private Const FPS_COL_PN_INDEX As Integer = 0
    ''' <summary>
    ''' The part-number grid has only these two columns and no action, so nothing from it is
    ''' returned to the caller.
    ''' </summary>
    Private Const FPS_COL_PN_LABEL As Integer = 1


#End Region

    Private Sub FRM_PriceListChecking_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    ''' <summary>
    ''' The order matters. The grids are laid out first, then InitCombos assigns combo cell types to
    ''' their columns, and rows are filled last so their values land in cells already using those
    ''' types.
    ''' </summary>
    Private Sub FRM_PriceListChecking_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        IsDataOK = True

        InitStyle(Me)
        MiseEnFormeSpread()
        Call InitModeOuverture()
        Call InitCombos()
        Call AfficheInfos()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs each time the form is asked to close. A pending validation failure cancels the close
    ''' outright. Otherwise the user chooses Yes to collect the results, No to close without them,
    ''' or Cancel to stay on the form.
    ''' </summary>
    Private Sub FRM_PriceListChecking_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If Not IsDataOK Then
            Me.TAB_PLC.SelectedTab = Me.CurrentTabPage
            Me.TAB_PLC.SelectedTab.Focus()
            Me.DialogResult = Windows.Forms.DialogResult.No
            e.Cancel = True
            Exit Sub
        End If

        ' Leaving edit mode commits a value still being edited in the condensed-code, unit and
        ' description grids before their cells are read below.
        Me.FPS_PLC_COND.EditMode = False
        Me.FPS_PLC_UOM.EditMode = False
        Me.FPS_PLC_DESC.EditMode = False

        'Demande à l'utilisateur s'il veut valider ses choix || Ask the user to confirm the choices
        Dim Rep As Integer
        ' DialogResult and MsgBoxResult share numeric values for Yes, No and Cancel, so the
        ' Integer answer matches the MsgBoxResult cases below.
        Rep = MessageBox.Show(Ressource.GetString("Question_ValidateChoices"), Ressource.GetString("Title_PriceListChecking"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        Select Case Rep
            Case MsgBoxResult.Yes
                'Traitement : récupère les des dans les conteneurs créés par l'utilisateur || Container filled by the user
                Dim i As Integer
                ' Descriptions are collected first, then condensed codes, then units. For each
                ' create row, FRM_GeneralData is opened with the row label and a node name. Its
                ' DialogResult is read as soon as open returns, before the next row is processed.
                For i = 0 To Me.FPS_PLC_DESC_Sheet1.RowCount - 1
                    ' Option Strict Off lets the Object cell value be compared with 1 directly. A
                    ' create row adds an entry only when its dialog ends with OK; any other result
                    ' adds nothing for that row.
                    If Me.FPS_PLC_DESC_Sheet1.Cells(i, FPS_COL_DESC_ACTION).Value = 1 Then
                        Dim frmTxt As New FRM_GeneralData
                        frmTxt.MdiParent = Me.MdiParent
                        frmTxt.open(CStr(Me.FPS_PLC_DESC_Sheet1.Cells(i, FPS_COL_DESC_LABEL).Value), "Node_Description", True)
                        If frmTxt.DialogResult = Windows.Forms.DialogResult.OK Then
                            Dim NewDesc As ItemDataSet
                            NewDesc.Index = CType(Me.FPS_PLC_DESC_Sheet1.Cells(i, FPS_COL_DESC_INDEX).Value, Integer)
                            NewDesc.ID = frmTxt.IDNvDesc
                            NewDesc.Libelle = frmTxt.LibelleNvDesc
                            DescChecked.Add(NewDesc)
                        End If
                    Else

                        ' Any action other than 1 is taken as replace: the available cell's value
                        ' becomes the ID and the label stays empty. Example: a row with INDEX 5
                        ' and picked item 12 yields Index 5, ID 12, Libelle "".
                        Dim NewDesc As ItemDataSet
                        NewDesc.Index = CType(Me.FPS_PLC_DESC_Sheet1.Cells(i, FPS_COL_DESC_INDEX).Value, Integer)
                        NewDesc.ID = CType(Me.FPS_PLC_DESC_Sheet1.Cells(i, FPS_COL_DESC_AVAILDESC).Value, Integer)
                        NewDesc.Libelle = ""
                        DescChecked.Add(NewDesc)

                    End If
                Next

                Dim j As Integer
                ' Same create/replace split as the descriptions. It uses the condensed-code node
                ' name and reads IDNvCond and LibelleNvCond from the dialog.
                For j = 0 To Me.FPS_PLC_COND_Sheet1.RowCount - 1
                    If Me.FPS_PLC_COND_Sheet1.Cells(j, FPS_COL_COND_ACTION).Value = 1 Then


                        Dim frmCondens As New FRM_GeneralData
                        frmCondens.MdiParent = Me.MdiParent
                        frmCondens.open(CStr(Me.FPS_PLC_COND_Sheet1.Cells(j, FPS_COL_COND_LABEL).Value), "Node_Cond", True)
                        If frmCondens.DialogResult = Windows.Forms.DialogResult.OK Then
                            Dim NewCond As ItemDataSet
                            NewCond.Index = CType(Me.FPS_PLC_COND_Sheet1.Cells(j, FPS_COL_COND_INDEX).Value, Integer)
                            NewCond.ID = frmCondens.IDNvCond
                            NewCond.Libelle = frmCondens.LibelleNvCond
                            CondChecked.Add(NewCond)
                        End If

                    Else

                        Dim newCond As ItemDataSet
                        newCond.Index = CType(Me.FPS_PLC_COND_Sheet1.Cells(j, FPS_COL_COND_INDEX).Value, Integer)
                        newCond.ID = CType(Me.FPS_PLC_COND_Sheet1.Cells(j, FPS_COL_COND_AVAILCOND).Value, Integer)
                        newCond.Libelle = ""
                        CondChecked.Add(newCond)

                    End If
                Next

                Dim k As Integer
                ' Same split again for units of measure. It uses the unit node name and reads
                ' IDNvUOM and LibelleNvUOM from the dialog.
                For k = 0 To Me.FPS_PLC_UOM_Sheet1.RowCount - 1
                    If Me.FPS_PLC_UOM_Sheet1.Cells(k, FPS_COL_UOM_ACTION).Value = 1 Then

                        Dim frmUOM As New FRM_GeneralData
                        frmUOM.MdiParent = Me.MdiParent
                        frmUOM.open(CStr(Me.FPS_PLC_UOM_Sheet1.Cells(k, FPS_COL_UOM_LABEL).Value), "Node_UOM", True)
                        If frmUOM.DialogResult = Windows.Forms.DialogResult.OK Then
                            Dim NewUOM As ItemDataSet
                            NewUOM.Index = CType(Me.FPS_PLC_UOM_Sheet1.Cells(k, FPS_COL_UOM_INDEX).Value, Integer)
                            NewUOM.ID = frmUOM.IDNvUOM
                            NewUOM.Libelle = frmUOM.LibelleNvUOM
                            UOMChecked.Add(NewUOM)
                        End If

                    Else

                        Dim newUOM As ItemDataSet
                        newUOM.Index = CType(Me.FPS_PLC_UOM_Sheet1.Cells(k, FPS_COL_UOM_INDEX).Value, Integer)
                        newUOM.ID = CType(Me.FPS_PLC_UOM_Sheet1.Cells(k, FPS_COL_UOM_AVAILUOM).Value, Integer)
                        newUOM.Libelle = ""
                        UOMChecked.Add(newUOM)

                    End If
                Next

            ' No closes the form without filling the result lists, so the caller's Get properties
            ' return empty lists.
            Case MsgBoxResult.No

                Me.DialogResult = System.Windows.Forms.DialogResult.No

            ' Cancel keeps the form open with the grids unchanged. DialogResult is still set to
            ' No.
            Case MsgBoxResult.Cancel

                Me.DialogResult = System.Windows.Forms.DialogResult.No
                e.Cancel = True
        End Select

    End Sub

    ''' <summary>
    ''' This runs after the selection has already changed. While a tab has failed validation, it
    ''' reverses the change back to CurrentTabPage rather than preventing it.
    ''' </summary>
    Private Sub TAB_PLC_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_PLC.SelectedIndexChanged
        If Me.IsDataOK = False Then
            Me.TAB_PLC.SelectedTab = Me.CurrentTabPage
        End If
    End Sub

    ''' <summary>
    ''' Keeps the available-description cell consistent with the action. Switching a row to create
    ''' (1) resets the pick to -1 and locks the cell. Any other value unlocks that single cell,
    ''' overriding the column-wide lock set in MiseEnFormeSpread, so a replacement can be picked.
    ''' </summary>
    Private Sub FPS_PLC_DESC_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PLC_DESC_Sheet1.CellChanged

        If e.Column = FPS_COL_DESC_ACTION Then
            If Me.FPS_PLC_DESC_Sheet1.Cells(e.Row, FPS_COL_DESC_ACTION).Value = 1 Then
                Me.FPS_PLC_DESC_Sheet1.Cells(e.Row, FPS_COL_DESC_AVAILDESC).Value = -1 'not applicable
                Me.FPS_PLC_DESC_Sheet1.Cells(e.Row, FPS_COL_DESC_AVAILDESC).Locked = True
            Else
                Me.FPS_PLC_DESC_Sheet1.Cells(e.Row, FPS_COL_DESC_AVAILDESC).Locked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking a different row while the active row is on replace (2) with no pick (-1) shows the
    ''' error and cancels the click. The user therefore cannot move off an unfinished row. Clicks
    ''' within the active row are not checked.
    ''' </summary>
    Private Sub FPS_PLC_DESC_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PLC_DESC.CellClick

        If Not e.Row = Me.FPS_PLC_DESC_Sheet1.ActiveRowIndex Then
            If Me.FPS_PLC_DESC_Sheet1.Cells(Me.FPS_PLC_DESC_Sheet1.ActiveRowIndex, FPS_COL_DESC_ACTION).Value = 2 And Me.FPS_PLC_DESC_Sheet1.Cells(Me.FPS_PLC_DESC_Sheet1.ActiveRowIndex, FPS_COL_DESC_AVAILDESC).Value = -1 Then
                MessageBox.Show(Ressource.GetString("Error_CheckingDesc"), Ressource.GetString("Title_PriceListChecking"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the description tab page, and checks only the active row. An empty
    ''' grid leaves IsDataOK unchanged. On failure it sets IsDataOK to False, remembers the selected
    ''' tab for Closing and the tab-change handler, and cancels validation to hold focus. On success
    ''' it sets IsDataOK to True.
    ''' </summary>
    Private Sub TP_DESC_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TP_DESC.Validating
        If Not Me.FPS_PLC_DESC_Sheet1.RowCount = 0 Then
            If Me.FPS_PLC_DESC_Sheet1.Cells(Me.FPS_PLC_DESC_Sheet1.ActiveRowIndex, FPS_COL_DESC_ACTION).Value = 2 And Me.FPS_PLC_DESC_Sheet1.Cells(Me.FPS_PLC_DESC_Sheet1.ActiveRowIndex, FPS_COL_DESC_AVAILDESC).Value = -1 Then
                MessageBox.Show(Ressource.GetString("Error_CheckingDesc"), Ressource.GetString("Title_PriceListChecking"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.IsDataOK = False
                Me.CurrentTabPage = Me.TAB_PLC.SelectedTab
                e.Cancel = True
                Exit Sub
            Else
                Me.IsDataOK = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Condensed-code version of the description CellChanged rule: create resets the pick to -1 and
    ''' locks it, and replace unlocks the cell.
    ''' </summary>
    Private Sub FPS_PLC_COND_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PLC_COND_Sheet1.CellChanged
        If e.Column = FPS_COL_COND_ACTION Then
            If Me.FPS_PLC_COND_Sheet1.Cells(e.Row, FPS_COL_COND_ACTION).Value = 1 Then
                Me.FPS_PLC_COND_Sheet1.Cells(e.Row, FPS_COL_COND_AVAILCOND).Value = -1 'not applicable
                Me.FPS_PLC_COND_Sheet1.Cells(e.Row, FPS_COL_COND_AVAILCOND).Locked = True
            Else
                Me.FPS_PLC_COND_Sheet1.Cells(e.Row, FPS_COL_COND_AVAILCOND).Locked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Condensed-code version of the description click rule: it blocks leaving an active replace
    ''' row whose pick is still -1.
    ''' </summary>
    Private Sub FPS_PLC_COND_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PLC_COND.CellClick
        If Not e.Row = Me.FPS_PLC_COND_Sheet1.ActiveRowIndex Then
            If Me.FPS_PLC_COND_Sheet1.Cells(Me.FPS_PLC_COND_Sheet1.ActiveRowIndex, FPS_COL_COND_ACTION).Value = 2 And Me.FPS_PLC_COND_Sheet1.Cells(Me.FPS_PLC_COND_Sheet1.ActiveRowIndex, FPS_COL_COND_AVAILCOND).Value = -1 Then
                MessageBox.Show(Ressource.GetString("Error_CheckingCond"), Ressource.GetString("Title_PriceListChecking"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Condensed-code version of the description tab check. It shares IsDataOK and CurrentTabPage
    ''' with the other two tabs.
    ''' </summary>
    Private Sub TP_COND_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TP_COND.Validating
        If Not Me.FPS_PLC_COND_Sheet1.RowCount = 0 Then
            If Me.FPS_PLC_COND_Sheet1.Cells(Me.FPS_PLC_COND_Sheet1.ActiveRowIndex, FPS_COL_COND_ACTION).Value = 2 And Me.FPS_PLC_COND_Sheet1.Cells(Me.FPS_PLC_COND_Sheet1.ActiveRowIndex, FPS_COL_COND_AVAILCOND).Value = -1 Then
                MessageBox.Show(Ressource.GetString("Error_CheckingCond"), Ressource.GetString("Title_PriceListChecking"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.IsDataOK = False
                Me.CurrentTabPage = Me.TAB_PLC.SelectedTab
                e.Cancel = True
                Exit Sub
            Else
                Me.IsDataOK = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unit-of-measure version of the CellChanged rule: create resets the pick to -1 and locks it,
    ''' and replace unlocks the cell.
    ''' </summary>
    Private Sub FPS_PLC_UOM_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PLC_UOM_Sheet1.CellChanged
        If e.Column = FPS_COL_UOM_ACTION Then
            If Me.FPS_PLC_UOM_Sheet1.Cells(e.Row, FPS_COL_UOM_ACTION).Value = 1 Then
                Me.FPS_PLC_UOM_Sheet1.Cells(e.Row, FPS_COL_UOM_AVAILUOM).Value = -1 'not applicable
                Me.FPS_PLC_UOM_Sheet1.Cells(e.Row, FPS_COL_UOM_AVAILUOM).Locked = True
            Else
                Me.FPS_PLC_UOM_Sheet1.Cells(e.Row, FPS_COL_UOM_AVAILUOM).Locked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unit-of-measure version of the click rule: it blocks leaving an active replace row whose
    ''' pick is still -1.
    ''' </summary>
    Private Sub FPS_PLC_UOM_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PLC_UOM.CellClick
        If Not e.Row = Me.FPS_PLC_UOM_Sheet1.ActiveRowIndex Then
            If Me.FPS_PLC_UOM_Sheet1.Cells(Me.FPS_PLC_UOM_Sheet1.ActiveRowIndex, FPS_COL_UOM_ACTION).Value = 2 And Me.FPS_PLC_UOM_Sheet1.Cells(Me.FPS_PLC_UOM_Sheet1.ActiveRowIndex, FPS_COL_UOM_AVAILUOM).Value = -1 Then
                MessageBox.Show(Ressource.GetString("Error_CheckingUOM"), Ressource.GetString("Title_PriceListChecking"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unit-of-measure version of the tab check. It shares IsDataOK and CurrentTabPage with the
    ''' other two tabs.
    ''' </summary>
    Private Sub TP_UOM_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TP_UOM.Validating
        If Not Me.FPS_PLC_UOM_Sheet1.RowCount = 0 Then
            If Me.FPS_PLC_UOM_Sheet1.Cells(Me.FPS_PLC_UOM_Sheet1.ActiveRowIndex, FPS_COL_UOM_ACTION).Value = 2 And Me.FPS_PLC_UOM_Sheet1.Cells(Me.FPS_PLC_UOM_Sheet1.ActiveRowIndex, FPS_COL_UOM_AVAILUOM).Value = -1 Then
                MessageBox.Show(Ressource.GetString("Error_CheckingUOM"), Ressource.GetString("Title_PriceListChecking"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.IsDataOK = False
                Me.CurrentTabPage = Me.TAB_PLC.SelectedTab
                e.Cancel = True
                Exit Sub
            Else
                Me.IsDataOK = True
            End If
        End If
    End Sub

#Region "Subs privées||Private Subs"

    ''' <summary>
    ''' Each grid gets a SpreadColumn array indexed by its FPS_COL_* constants. A VB bound of 3
    ''' gives slots 0 to 3, and each ReDim starts a fresh array so no setting carries over between
    ''' grids. After InitSpread, the label and available columns are locked, leaving the action
    ''' column as the only editable one until CellChanged unlocks a row's available cell.
    ''' </summary>
    Private Sub MiseEnFormeSpread()

        Dim SpreadArray(3) As SpreadColumn

        'Configure le Spread COND
        SpreadArray(FPS_COL_COND_INDEX).HeaderText = "INDEX"
        ' The INDEX column is hidden but still holds the ListItem value that Closing copies into
        ' ItemDataSet.Index.
        SpreadArray(FPS_COL_COND_INDEX).Width = 75
        SpreadArray(FPS_COL_COND_INDEX).Visible = False
        SpreadArray(FPS_COL_COND_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        SpreadArray(FPS_COL_COND_LABEL).HeaderText = Ressource.GetString("Header_Label")
        SpreadArray(FPS_COL_COND_LABEL).Width = 100
        SpreadArray(FPS_COL_COND_LABEL).Visible = True
        SpreadArray(FPS_COL_COND_LABEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadArray(FPS_COL_COND_LABEL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        SpreadArray(FPS_COL_COND_ACTION).HeaderText = Ressource.GetString("Header_Action")
        SpreadArray(FPS_COL_COND_ACTION).Width = 100
        SpreadArray(FPS_COL_COND_ACTION).Visible = True
        SpreadArray(FPS_COL_COND_ACTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadArray(FPS_COL_COND_ACTION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        SpreadArray(FPS_COL_COND_AVAILCOND).HeaderText = Ressource.GetString("Header_AvailableCond")
        SpreadArray(FPS_COL_COND_AVAILCOND).Width = 150
        SpreadArray(FPS_COL_COND_AVAILCOND).Visible = True
        SpreadArray(FPS_COL_COND_AVAILCOND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadArray(FPS_COL_COND_AVAILCOND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left


        'CALL
        InitSpread(Me.FPS_PLC_COND, SpreadArray, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)

        ' The available column starts locked because every row is created with action 1.
        ' CellChanged unlocks it per cell once a row switches to replace.
        Me.FPS_PLC_COND_Sheet1.Columns(FPS_COL_COND_LABEL).Locked = True
        Me.FPS_PLC_COND_Sheet1.Columns(FPS_COL_COND_AVAILCOND).Locked = True
        '---------------------------------

        ReDim SpreadArray(3)

        'Configure le Spread UOM
        SpreadArray(FPS_COL_UOM_INDEX).HeaderText = "INDEX"
        SpreadArray(FPS_COL_UOM_INDEX).Width = 75
        SpreadArray(FPS_COL_UOM_INDEX).Visible = False
        SpreadArray(FPS_COL_UOM_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        SpreadArray(FPS_COL_UOM_LABEL).HeaderText = Ressource.GetString("Header_Label")
        SpreadArray(FPS_COL_UOM_LABEL).Width = 100
        SpreadArray(FPS_COL_UOM_LABEL).Visible = True
        SpreadArray(FPS_COL_UOM_LABEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadArray(FPS_COL_UOM_LABEL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        SpreadArray(FPS_COL_UOM_ACTION).HeaderText = Ressource.GetString("Header_Action")
        SpreadArray(FPS_COL_UOM_ACTION).Width = 100
        SpreadArray(FPS_COL_UOM_ACTION).Visible = True
        SpreadArray(FPS_COL_UOM_ACTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadArray(FPS_COL_UOM_ACTION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        SpreadArray(FPS_COL_UOM_AVAILUOM).HeaderText = Ressource.GetString("Header_AvailableUOM")
        SpreadArray(FPS_COL_UOM_AVAILUOM).Width = 150
        SpreadArray(FPS_COL_UOM_AVAILUOM).Visible = True
        SpreadArray(FPS_COL_UOM_AVAILUOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadArray(FPS_COL_UOM_AVAILUOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left


        'CALL
        InitSpread(Me.FPS_PLC_UOM, SpreadArray, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)

        Me.FPS_PLC_UOM_Sheet1.Columns(FPS_COL_UOM_LABEL).Locked = True
        Me.FPS_PLC_UOM_Sheet1.Columns(FPS_COL_UOM_AVAILUOM).Locked = True
        '---------------------------------

        ReDim SpreadArray(3)

        'Configure le Spread DESC
        SpreadArray(FPS_COL_DESC_INDEX).HeaderText = "INDEX"
        SpreadArray(FPS_COL_DESC_INDEX).Width = 75
        SpreadArray(FPS_COL_DESC_INDEX).Visible = False
        SpreadArray(FPS_COL_DESC_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        SpreadArray(FPS_COL_DESC_LABEL).HeaderText = Ressource.GetString("Header_Label")
        SpreadArray(FPS_COL_DESC_LABEL).Width = 100
        SpreadArray(FPS_COL_DESC_LABEL).Visible = True
        SpreadArray(FPS_COL_DESC_LABEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadArray(FPS_COL_DESC_LABEL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        SpreadArray(FPS_COL_DESC_ACTION).HeaderText = Ressource.GetString("Header_Action")
        SpreadArray(FPS_COL_DESC_ACTION).Width = 100
        SpreadArray(FPS_COL_DESC_ACTION).Visible = True
        SpreadArray(FPS_COL_DESC_ACTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadArray(FPS_COL_DESC_ACTION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        SpreadArray(FPS_COL_DESC_AVAILDESC).HeaderText = Ressource.GetString("Header_AvailableDesc")
        SpreadArray(FPS_COL_DESC_AVAILDESC).Width = 150
        SpreadArray(FPS_COL_DESC_AVAILDESC).Visible = True
        SpreadArray(FPS_COL_DESC_AVAILDESC).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadArray(FPS_COL_DESC_AVAILDESC).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left


        'CALL
        InitSpread(Me.FPS_PLC_DESC, SpreadArray, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)

        Me.FPS_PLC_DESC_Sheet1.Columns(FPS_COL_DESC_LABEL).Locked = True
        Me.FPS_PLC_DESC_Sheet1.Columns(FPS_COL_DESC_AVAILDESC).Locked = True

        '---------------------------------

        ReDim SpreadArray(1)

        'Configure le Spread PN
        SpreadArray(FPS_COL_PN_INDEX).HeaderText = "INDEX"
        ' The part-number grid gets a two-slot array (ReDim bound 1) for its hidden index and its
        ' label. Its label column is locked, so the grid is display-only.
        SpreadArray(FPS_COL_PN_INDEX).Width = 75
        SpreadArray(FPS_COL_PN_INDEX).Visible = False
        SpreadArray(FPS_COL_PN_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        SpreadArray(FPS_COL_COND_LABEL).HeaderText = Ressource.GetString("Header_NewPartNumber")
        SpreadArray(FPS_COL_COND_LABEL).Width = 100
        SpreadArray(FPS_COL_COND_LABEL).Visible = True
        SpreadArray(FPS_COL_COND_LABEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadArray(FPS_COL_COND_LABEL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left


        'CALL
        InitSpread(Me.FPS_PLC_PN, SpreadArray, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)

        Me.FPS_PLC_PN_Sheet1.Columns(FPS_COL_PN_LABEL).Locked = True
    End Sub

    ''' <summary>
    ''' The action items carry the codes 1 (create) and 2 (replace by) that every handler and the
    ''' Closing loops test. Each available-item combo is built from the matching InBD list given to
    ''' the constructor.
    ''' </summary>
    Private Sub InitCombos()

        'COMBO LISTE Action (créer, remplacer par)
        Dim DataList As New ArrayList
        Dim Ctemp As ListItem

        Ctemp = New ListItem(Ressource.GetString("Header_Create"), 1)
        DataList.Add(Ctemp)
        Ctemp = New ListItem(Ressource.GetString("Header_ReplaceBy"), 2)
        DataList.Add(Ctemp)
        ComboSpreadPriceListAction = New CSpreadCombo(DataList, -1)


        'Cellule COMBO UTILISE COMME CELLTYPE
        Me.FPS_PLC_COND_Sheet1.Columns(FPS_COL_COND_ACTION).CellType = ComboSpreadPriceListAction
        Me.FPS_PLC_UOM_Sheet1.Columns(FPS_COL_UOM_ACTION).CellType = ComboSpreadPriceListAction
        Me.FPS_PLC_DESC_Sheet1.Columns(FPS_COL_DESC_ACTION).CellType = ComboSpreadPriceListAction

        'COMBO LISTE Condensés Disponibles
        'Il sera obligatoirement peuplé par une liste de Condensés : zéro est autorisé
        ComboSpreadPriceListCond = New CSpreadCombo(CondCollection, -1)
        'Cellule COMBO UTILISE COMME CELLTYPE
        Me.FPS_PLC_COND_Sheet1.Columns(FPS_COL_COND_AVAILCOND).CellType = ComboSpreadPriceListCond

        'COMBO LISTE UOM Disponibles
        'Il sera obligatoirement peuplé par une liste d'Unités de mesure : zéro est autorisé
        ComboSpreadPriceListUOM = New CSpreadCombo(UOMCollection, -1)
        'Cellule COMBO UTILISE COMME CELLTYPE
        Me.FPS_PLC_UOM_Sheet1.Columns(FPS_COL_UOM_AVAILUOM).CellType = ComboSpreadPriceListUOM

        'COMBO LISTE Desc
        ComboSpreadPriceListDesc = New CSpreadCombo(DescCollection, -1)
        'Cellule COMBO UTILISE COMME CELLTYPE
        Me.FPS_PLC_DESC_Sheet1.Columns(FPS_COL_DESC_AVAILDESC).CellType = ComboSpreadPriceListDesc

    End Sub

    ''' <summary>
    ''' Called after MiseEnFormeSpread in Load, so the three editable sheets end in Normal mode
    ''' whatever InitSpread set. The part-number sheet is not changed here.
    ''' </summary>
    Private Sub InitModeOuverture()

        'Initialisation du Mode Ouverture
        Me.FPS_PLC_COND_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        Me.FPS_PLC_UOM_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        Me.FPS_PLC_DESC_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal

    End Sub

    ''' <summary>
    ''' Adds one row per missing item, growing RowCount by one before writing row i. The loop index
    ''' is therefore the row index, which assumes each sheet starts empty. Example: two missing
    ''' condensed codes give rows 0 and 1, each with INDEX = ListItem.Value, label = ListItem.Text
    ''' and action 1, with the available cell empty and locked.
    ''' </summary>
    Private Sub AfficheInfos()

        'CONDENSES : recherche des condensés manquants dans le spread
        Dim i As Integer
        Dim CurrentCond As ListItem
        'Balaye la liste des condensés manquants sur le serveur
        For i = 0 To Me.CondManquantes.Count - 1
            CurrentCond = CType(CondManquantes.Item(i), SPM.ListItem)
            'Init de la nouvelle ligne
            Me.FPS_PLC_COND_Sheet1.RowCount += 1
            Me.FPS_PLC_COND_Sheet1.Cells(i, FPS_COL_COND_INDEX).Value = CurrentCond.Value
            Me.FPS_PLC_COND_Sheet1.Cells(i, FPS_COL_COND_LABEL).Value = CurrentCond.Text
            Me.FPS_PLC_COND_Sheet1.Cells(i, FPS_COL_COND_ACTION).Value = 1

        Next

        'UNITES DE MESURE : recherche des uom manquants dans le spread
        Dim j As Integer
        Dim CurrentUOM As ListItem
        'Balaye la liste des unités de mesure manquantes sur le serveur
        For j = 0 To Me.UOMManquantes.Count - 1
            CurrentUOM = CType(UOMManquantes.Item(j), SPM.ListItem)
            Me.FPS_PLC_UOM_Sheet1.RowCount += 1
            'Init de la nouvelle ligne
            Me.FPS_PLC_UOM_Sheet1.Cells(j, FPS_COL_UOM_INDEX).Value = CurrentUOM.Value
            Me.FPS_PLC_UOM_Sheet1.Cells(j, FPS_COL_UOM_LABEL).Value = CurrentUOM.Text
            Me.FPS_PLC_UOM_Sheet1.Cells(j, FPS_COL_UOM_ACTION).Value = 1

        Next

        'DESC : recherche des desc manquants dans le spread
        Dim k As Integer
        Dim CurrentDesc As ListItem
        'Balaye la liste des desc manquants sur le serveur
        For k = 0 To Me.DescManquantes.Count - 1
            CurrentDesc = CType(DescManquantes.Item(k), SPM.ListItem)
            Me.FPS_PLC_DESC_Sheet1.RowCount += 1
            'Init de la nouvelle ligne
            Me.FPS_PLC_DESC_Sheet1.Cells(k, FPS_COL_DESC_INDEX).Value = CurrentDesc.Value
            Me.FPS_PLC_DESC_Sheet1.Cells(k, FPS_COL_DESC_LABEL).Value = CurrentDesc.Text
            Me.FPS_PLC_DESC_Sheet1.Cells(k, FPS_COL_DESC_ACTION).Value = 1

        Next

        Dim l As Integer
        Dim CurrentPN As ListItem
        'Balaye la liste des part numbers manquants
        For l = 0 To Me.PNManquants.Count - 1
            CurrentPN = CType(PNManquants.Item(l), SPM.ListItem)
            Me.FPS_PLC_PN_Sheet1.RowCount += 1
            'Init de la nouvelle ligne
            Me.FPS_PLC_PN_Sheet1.Cells(l, FPS_COL_PN_INDEX).Value = CurrentPN.Value
            Me.FPS_PLC_PN_Sheet1.Cells(l, FPS_COL_PN_LABEL).Value = CurrentPN.Text

        Next
    End Sub

    '--------------------------------------------------------------------
#End Region


End Class
