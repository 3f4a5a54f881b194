' Edits the list of accounts of one customer or vendor in a grid and hands the edited array back
' to the form that opened it. The caller sets FenetreParent, GetSetIDTransitaire, Mode and
' GetSetComptes, then calls open(), which reuses an existing window for the same parent and ID
' instead of showing a second one. Load fills the grid from the array; context-menu actions change
' the array and the grid together; the INDEX column of each row links it to its array position.
' Closing reports through DialogResult whether changes are kept (Yes), dropped (No) or closing was
' cancelled (Abort).
Imports SPM.Utilitaire
Imports VB = Microsoft.VisualBasic
Imports TalvoVia.Third
Imports SPM_Core
Imports DRADEREX_AlgoSyntheseDim.Classe
Imports SPM.Spread
Public Class FRM_Account
    Inherits System.Windows.Forms.Form

#Region " Déclaration des membres "

#Region " Les Const. "


#End Region

#Region " Les Variables "

    ''' <summary>
    ''' Working copy of the accounts. Entries with an empty Libelle are not shown in the grid, and
    ''' grid rows point into this array through their INDEX cell.
    ''' </summary>
    Private Comptes() As CThird.SCompte
    ''' <summary>
    ''' Together with FenParent, identifies which window open() treats as already showing the same
    ''' accounts.
    ''' </summary>
    Private IDTransitaire As Integer
    Private IndexTransitaire As Integer

    ''' <summary>
    ''' Set by every add, change or removal; Closing uses it to ask whether to keep the changes.
    ''' </summary>
    Private Changement As Boolean

    Private ChargementEnCours As Boolean
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture

    ''' <summary>
    ''' Its type (FRM_CUSTOMER or FRM_VENDOR) decides which rights category InitMenus reads and
    ''' whether GetSetComptes returns the array.
    ''' </summary>
    Private FenParent As Windows.Forms.Form

    ''' <summary>
    ''' Closed one by one in Closing before this form closes.
    ''' </summary>
    Private FenetresEnfants As New ArrayList()

#End Region

#End Region

#Region " Propriétés : "

    ''' <summary>
    ''' Exposes the opening mode as an Integer; the value is converted to and from the ModeOuverture
    ''' enum.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return Me.ModeOuverture
        End Get
        Set(ByVal Value As Integer)
            Me.ModeOuverture = Value
        End Set
    End Property

    Public WriteOnly Property FenetreParent() As Windows.Forms.Form
        Set(ByVal Value As Windows.Forms.Form)
            Me.FenParent = Value
        End Set
    End Property

    Public Property GetSetIndexTransitaire() As Integer
        Get
            Return Me.IndexTransitaire
        End Get
        Set(ByVal Value As Integer)
            Me.IndexTransitaire = Value
        End Set
    End Property

    Public Property GetSetIDTransitaire() As Integer
        Get
            Return Me.IDTransitaire
        End Get
        Set(ByVal Value As Integer)
            Me.IDTransitaire = Value
        End Set
    End Property

    Public Property GetSetComptes() As CThird.SCompte()
        Get
            ' Returns a new array holding the same elements only when the parent is a customer or
            ' vendor form; Nothing when no accounts are held.
            If Not Comptes Is Nothing Then
                If TypeOf Me.FenParent Is FRM_CUSTOMER Then
                    Dim Result(Comptes.GetUpperBound(0)) As CThird.SCompte
                    For i As Integer = 0 To Comptes.GetUpperBound(0)
                        Result(i) = Comptes(i)
                    Next
                    Return Result
                ElseIf TypeOf Me.FenParent Is FRM_VENDOR Then
                    Dim Result(Comptes.GetUpperBound(0)) As CThird.SCompte
                    For i As Integer = 0 To Comptes.GetUpperBound(0)
                        Result(i) = Comptes(i)
                    Next
                    Return Result
                Else

                End If
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As CThird.SCompte())
            ' Stores the result of CopyObject rather than the caller's array reference.
            Me.Comptes = CopyObject(Value)
        End Set
    End Property
#End Region

    Private Sub FRM_Account_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    ''' <summary>
    ''' Needs MdiParent to be set. When another account window has the same parent and ID, this new
    ''' instance is disposed, the existing one is activated, and the function returns False;
    ''' otherwise the form is shown and the function returns True.
    ''' </summary>
    Public Function open() As Boolean
        Dim child As Form
        For Each child In Me.MdiParent.MdiChildren
            If TypeOf child Is FRM_Account And child IsNot Me Then
                Dim fer As FRM_Account = DirectCast(child, FRM_Account)
                If fer.FenParent Is Me.FenParent AndAlso fer.IDTransitaire = Me.IDTransitaire Then
                    ' The existing window takes on the requested mode and reapplies the menu
                    ' states and colours that go with it.
                    If Not fer.ModeOuverture = Me.ModeOuverture Then
                        fer.ModeOuverture = Me.ModeOuverture
                        fer.InitModeOuverture()
                        child = Nothing
                        Me.Dispose()
                        fer.Activate()
                        Exit Function
                    Else
                        child = Nothing
                        Me.Dispose()
                        fer.Activate()
                        Exit Function
                    End If

                End If
            End If
        Next
        child = Nothing
        Me.Show()
        Return True

    End Function

#Region " Evènements du formulaire "

    ''' <summary>
    ''' Order matters: columns are built before rows are added, and InitMenus sets menu visibility
    ''' before InitModeOuverture, which only enables or disables items that are visible.
    ''' </summary>
    Private Sub FRM_Account_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DebutAttente()

        ChargementEnCours = True

        InitStyle(Me)

        InitMenuExtender(MenuExtender1)

        AfficheIcones()

        MiseEnFormeSpread()

        AfficheInfos()

        InitMenus()

        InitModeOuverture()

        ChargementEnCours = False

        FinAttente(False)

    End Sub

    Private Sub FRM_Account_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Any child window that ends with Abort cancels this close too, and Abort is passed on to
        ' whoever reads this form's DialogResult.
        For Each fen As Form In Me.FenetresEnfants

            fen.Activate()

            fen.Close()

            If fen.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If

        Next

        ' No is the default result; with unsaved changes Yes keeps it as Yes, No leaves it as No,
        ' and Cancel turns it into Abort and keeps the form open.
        Me.DialogResult = Windows.Forms.DialogResult.No
        If Changement Then
            Dim choix As DialogResult = MessageBox.Show(ressource.GetString("Question_ValidateChanges"), ressource.GetString("Title_Account"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If choix = Windows.Forms.DialogResult.Yes Then
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            ElseIf choix = Windows.Forms.DialogResult.Cancel Then
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region " Evènements menus "

    Private Sub CTXMNU_ACCOUNT_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_ACCOUNT_NEW.Click

        Dim FRM As New FRM_Input(ressource.GetString("Title_Account"), ressource.GetString("Title_Account"), "", 50, FRM_Input.TypeDeRetour.Text, CharacterCasing.Normal)
        FRM.ShowDialog()
        FRM.Dispose()
        ' When the dialog gives back no value, nothing is added.
        If Not FRM.Valeur = Nothing Then
            AjouterCompte(FRM.Valeur)
        End If

    End Sub

    Private Sub CTXMNU_ACCOUNT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_ACCOUNT_MODIFY.Click

        ' The dialog opens with the label of the active row; its INDEX cell, not the row number,
        ' is passed on as the array position.
        Dim frm As New FRM_Input(ressource.GetString("Title_Account"), ressource.GetString("Title_Account"), FPS_ACCOUNT_Sheet1.Cells(Me.FPS_ACCOUNT_Sheet1.ActiveRowIndex, FPS_COL_ACCOUNT_ACCOUNT).Value, 50, FRM_Input.TypeDeRetour.Text, CharacterCasing.Normal)
        frm.ShowDialog()
        frm.Dispose()
        If Not frm.Valeur = Nothing Then
            ModifierCompte(FPS_ACCOUNT_Sheet1.Cells(FPS_ACCOUNT_Sheet1.ActiveRowIndex, FPS_COL_ACCOUNT_INDEX).Value, frm.Valeur)
        End If

    End Sub

    Private Sub CTXMNU_ACCOUNT_REMOVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_ACCOUNT_DELETE.Click

        Dim i, j As Integer
        Dim Message As String
        Dim nombredelignes As Integer = 0
        ' Adds up the rows of every selection range to choose between the plural question and the
        ' one that names the account.
        For j = 0 To Me.FPS_ACCOUNT_Sheet1.GetSelections.GetUpperBound(0)
            nombredelignes += FPS_ACCOUNT_Sheet1.GetSelection(j).RowCount
        Next
        If nombredelignes > 1 Then
            Message = ressource.GetString("Question_RemoveSelectedItems")
        Else
            Message = ressource.GetString("Question_DeleteAccount") & " " & FPS_ACCOUNT_Sheet1.Cells(FPS_ACCOUNT_Sheet1.ActiveRowIndex, FPS_COL_ACCOUNT_ACCOUNT).Value & " ?"
        End If
        If MessageBox.Show(Message, ressource.GetString("Title_Account"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim AL As New ArrayList
            For j = 0 To Me.FPS_ACCOUNT_Sheet1.GetSelections.Length - 1
                Dim Start As Integer = Me.FPS_ACCOUNT_Sheet1.GetSelection(j).Row
                Dim [End] As Integer = Me.FPS_ACCOUNT_Sheet1.GetSelection(j).Row + Me.FPS_ACCOUNT_Sheet1.GetSelection(j).RowCount - 1
                For i = Start To [End]
                    ' RetireCompteTableau decrements the INDEX cells above a removed position, so
                    ' later rows still read their correct array position here. Example: positions
                    ' 0..2 with rows 1 and 2 holding new accounts; removing position 1 moves the
                    ' third account to position 1 and its cell changes from 2 to 1.
                    SupprimerCompte(FPS_ACCOUNT_Sheet1.Cells(i, FPS_COL_ACCOUNT_INDEX).Value)
                    AL.Add(i)
                Next
            Next

            ' Rows are removed from the highest number down so that earlier removals do not shift
            ' rows still waiting. Example: with rows 1 and 3 selected, removing row 1 first would
            ' turn row 3 into row 2.
            AL.Sort()
            For i = AL.Count - 1 To 0 Step -1
                FPS_ACCOUNT_Sheet1.Rows.Remove(AL(i), 1)
            Next

            FPS_ACCOUNT_Sheet1.ClearSelection()
            If Me.CTXMNU_ACCOUNT_MODIFY.Visible Then
                Me.CTXMNU_ACCOUNT_MODIFY.Enabled = False
            End If
            If Me.CTXMNU_ACCOUNT_DELETE.Visible Then
                Me.CTXMNU_ACCOUNT_DELETE.Enabled = False
            End If
            Me.Changement = True
            ' With an empty grid there is nothing left to select, so New is enabled again directly
            ' instead of through SelectionChanged.
            If FPS_ACCOUNT_Sheet1.RowCount = 0 Then
                If Me.CTXMNU_ACCOUNT_NEW.Visible Then
                    Me.CTXMNU_ACCOUNT_NEW.Enabled = True
                End If
            End If
        End If

    End Sub
#End Region

#Region " Evènements Spread "

    Private Sub FPS_ACCOUNT_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_ACCOUNT.CellClick

        ' A right-click on a row outside the current selection makes that row the only selected
        ' one and the active row, so the context menu acts on the clicked row.
        If e.Button = Windows.Forms.MouseButtons.Right And e.ColumnHeader = False Then
            If Me.FPS_ACCOUNT_Sheet1.IsSelected(e.Row, -1) = False Then
                If Not e.ColumnHeader Then
                    Me.FPS_ACCOUNT_Sheet1.ClearSelection()
                    Me.FPS_ACCOUNT_Sheet1.ActiveRowIndex = e.Row
                    Me.FPS_ACCOUNT_Sheet1.AddSelection(e.Row, -1, 1, -1)
                    ' Calls the handler directly so the menu states follow the new selection.
                    FPS_ACCOUNT_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, Me.FPS_ACCOUNT_Sheet1.GetSelection(0)))
                End If
            End If
        End If
    End Sub

    Private Sub FPS_ACCOUNT_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_ACCOUNT.SelectionChanged

        ' Menu items that rights made invisible are left alone; in Consultation every visible item
        ' is disabled, otherwise all are enabled.
        Select Case Me.ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.Consultation
                If CTXMNU_ACCOUNT_NEW.Visible Then
                    CTXMNU_ACCOUNT_NEW.Enabled = False
                End If

                If CTXMNU_ACCOUNT_MODIFY.Visible Then
                    CTXMNU_ACCOUNT_MODIFY.Enabled = False
                End If

                If CTXMNU_ACCOUNT_DELETE.Visible Then
                    CTXMNU_ACCOUNT_DELETE.Enabled = False
                End If

            Case Else
                If CTXMNU_ACCOUNT_NEW.Visible Then
                    CTXMNU_ACCOUNT_NEW.Enabled = True
                End If

                If CTXMNU_ACCOUNT_MODIFY.Visible Then
                    CTXMNU_ACCOUNT_MODIFY.Enabled = True
                End If

                If CTXMNU_ACCOUNT_DELETE.Visible Then
                    CTXMNU_ACCOUNT_DELETE.Enabled = True
                End If

        End Select

    End Sub

#End Region

#Region "Mise en forme"

    Private Sub MiseEnFormeSpread()

        ' Three entries addressed by the column constants, so those constants must be 0, 1 and 2.
        Dim TailleColonnes(2) As SpreadColumn

        With TailleColonnes(FPS_COL_ACCOUNT_INDEX)
            .HeaderText = "INDEX"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            .Champs = ""
        End With

        With TailleColonnes(FPS_COL_ACCOUNT_IDACCOUNT)
            .HeaderText = "IDACCOUNT"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            .Locked = True
        End With


        ' The label column is locked; labels change only through the input dialog.
        With TailleColonnes(FPS_COL_ACCOUNT_ACCOUNT)
            .HeaderText = ressource.GetString("Header_Account")
            .Width = FPS_COLWIDTH_ACCOUNT
            .Visible = FPS_COL_ACCOUNT_ACCOUNT_VISIBLE
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Locked = True
        End With


        InitSpread(FPS_ACCOUNT, TailleColonnes, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)

    End Sub

#End Region

#Region " Fonctions privées "

    Private Sub InitModeOuverture()

        Select Case Me.ModeOuverture

            Case SPM_Core.Module1.ModeOuverture.Consultation
                ' Consultation turns off the controls and disables New and Delete; Modify is left
                ' to SelectionChanged.
                InhibeRecursifChamps(Me, False)
                InitBackgroundColor(Me, K_COLOR_FORM_VIEWMODE)

                If CTXMNU_ACCOUNT_NEW.Visible Then
                    CTXMNU_ACCOUNT_NEW.Enabled = False
                End If

                If CTXMNU_ACCOUNT_DELETE.Visible Then
                    CTXMNU_ACCOUNT_DELETE.Enabled = False
                End If


            Case Else
                InhibeRecursifChamps(Me, True)
                If CTXMNU_ACCOUNT_NEW.Visible Then
                    CTXMNU_ACCOUNT_NEW.Enabled = True
                End If
                If Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
                    InitBackgroundColor(Me, K_COLOR_FORM_CREATIONMODE)
                Else
                    InitBackgroundColor(Me, K_COLOR_FORM_MODIFICATIONMODE)
                End If

        End Select

    End Sub

    Private Sub InitMenus()

        Dim ModeAccess As Integer
        ' Looks up the rights category of the parent form type; with any other parent ModeAccess
        ' stays 0 and rights rows with category 0 are used.
        If TypeOf Me.FenParent Is FRM_CUSTOMER Then
            For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Customer" Then
                    ModeAccess = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("IDDROITACCES")
                    Exit For
                End If
            Next
        ElseIf TypeOf Me.FenParent Is FRM_VENDOR Then
            For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Vendor" Then
                    ModeAccess = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("IDDROITACCES")
                    Exit For
                End If
            Next
        End If
        For i As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            If DroitsUtilisateur.Tables("DROITS").Rows(i).Item("IDCATEGORIE") = ModeAccess Then
                Select Case DroitsUtilisateur.Tables("DROITS").Rows(i).Item("LIBELLE")
                    ' Only this right is read: CREER sets whether New is shown and SUPPRIMER
                    ' whether Delete is shown.
                    Case "Right_ForwardingAgentAccount"
                        Me.CTXMNU_ACCOUNT_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CREER")
                        Me.CTXMNU_ACCOUNT_DELETE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("SUPPRIMER")
                End Select
            End If
        Next

    End Sub

    Private Sub AfficheInfos()
        If Comptes Is Nothing = False Then

            For indexcompte As Integer = 0 To Comptes.GetUpperBound(0)
                ' Skips entries whose label was cleared by SupprimerCompte, so INDEX holds the
                ' array position, not the row number. Example: [A, cleared, C] gives row 0 with
                ' INDEX 0 and row 1 with INDEX 2.
                If Not Comptes(indexcompte).Libelle = Nothing Then
                    FPS_ACCOUNT_Sheet1.RowCount += 1
                    Me.FPS_ACCOUNT_Sheet1.Cells(FPS_ACCOUNT_Sheet1.RowCount - 1, FPS_COL_ACCOUNT_INDEX).Value = indexcompte
                    Me.FPS_ACCOUNT_Sheet1.Cells(FPS_ACCOUNT_Sheet1.RowCount - 1, FPS_COL_ACCOUNT_IDACCOUNT).Value = Comptes(indexcompte).IDCompte
                    Me.FPS_ACCOUNT_Sheet1.Cells(FPS_ACCOUNT_Sheet1.RowCount - 1, FPS_COL_ACCOUNT_ACCOUNT).Value = Comptes(indexcompte).Libelle
                End If
            Next
        End If
    End Sub

    Private Sub AfficheIcones()

        AjouteIcones(CTXMNU_ACCOUNT, MenuExtender1)

    End Sub

    Private Sub AjouterCompte(ByVal Compte As String)
        Dim index, indexspread As Integer

        ' Grows the array by one slot, or creates a one-element array, and fills the last slot.
        If Me.Comptes Is Nothing Then
            ReDim Comptes(0)
        Else
            ReDim Preserve Comptes(Me.Comptes.GetUpperBound(0) + 1)
        End If
        index = Me.Comptes.GetUpperBound(0)
        If TypeOf Me.FenParent Is FRM_CUSTOMER Then
            Comptes(index) = New CThird.SCompte
        ElseIf TypeOf Me.FenParent Is FRM_VENDOR Then
            Comptes(index) = New CThird.SCompte
        End If
        ' IDCompte is not set here, so SupprimerCompte later removes this entry from the array
        ' instead of clearing its label.
        Me.Comptes(Me.Comptes.GetUpperBound(0)).Libelle = Compte
        indexspread = Me.FPS_ACCOUNT_Sheet1.RowCount
        Me.FPS_ACCOUNT_Sheet1.RowCount += 1
        ' The IDACCOUNT cell stays empty for a new account.
        Me.FPS_ACCOUNT_Sheet1.Cells(indexspread, Constantes.FPS_COL_ACCOUNT_INDEX).Value = index
        Me.FPS_ACCOUNT_Sheet1.Cells(indexspread, Constantes.FPS_COL_ACCOUNT_ACCOUNT).Value = Me.Comptes(Me.Comptes.GetUpperBound(0)).Libelle
        Me.Changement = True

    End Sub

    Private Sub SupprimerCompte(ByVal index As Integer)

        ' An entry with IDCompte 0 is taken out of the array entirely; any other keeps its slot
        ' and only loses its label, so it no longer shows but stays in the array that
        ' GetSetComptes returns.
        If Comptes(index).IDCompte = 0 Then
            RetireCompteTableau(index)
        Else

            Me.Comptes(index).Libelle = Nothing
            Me.Changement = True
        End If

    End Sub

    ''' <summary>
    ''' Leaves the grid row of the removed entry in place; the caller removes rows afterwards.
    ''' </summary>
    Private Sub RetireCompteTableau(ByVal index As Integer)

        ' Renumbers grid links before shifting the array, so each INDEX cell keeps pointing at the
        ' same account.
        For i As Integer = 0 To FPS_ACCOUNT_Sheet1.RowCount - 1
            If FPS_ACCOUNT_Sheet1.Cells(i, Constantes.FPS_COL_ACCOUNT_INDEX).Value > index Then
                FPS_ACCOUNT_Sheet1.Cells(i, Constantes.FPS_COL_ACCOUNT_INDEX).Value -= 1
            End If
        Next


        For i As Integer = index + 1 To Comptes.GetUpperBound(0)
            Me.Comptes(i - 1) = Me.Comptes(i)
        Next

        ' Example: with an upper bound of 2 and index 0, elements 1 and 2 move to 0 and 1 and the
        ' bound becomes 1; removing the last remaining entry sets the array to Nothing.
        If Me.Comptes.GetUpperBound(0) > 0 Then
            ReDim Preserve Me.Comptes(Me.Comptes.GetUpperBound(0) - 1)
        Else
            Me.Comptes = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Changes the label only, so IDCompte is kept; the grid cell updated is the active row's,
    ''' which is the row whose INDEX was passed in.
    ''' </summary>
    Private Sub ModifierCompte(ByVal index As Integer, ByVal Compte As String)
        Me.Comptes(index).Libelle = Compte
        Me.FPS_ACCOUNT_Sheet1.Cells(Me.FPS_ACCOUNT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_ACCOUNT_ACCOUNT).Value = Compte
        Me.Changement = True
    End Sub

#End Region

End Class
