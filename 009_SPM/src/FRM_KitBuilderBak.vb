' A Windows form that builds a new kit work order or reopens an existing one, acting as the
' document the MDI container drives through I_MdiDocument. It hands grid loading, saving and
' document creation to a CCWO object held in m_WO. open runs the setup in a fixed order: create
' m_WO, lock controls for the mode, lay out both grids, give m_WO the grid tool, load the kit
' structure, then fill the header controls. ChargementEnCours stays True until that setup ends, so
' control events raised while values are filled in do not write back into m_WO. Closing, saving
' and switching to the second tab all check m_WO's creation and modified flags and ask whether to
' save.
Imports VelveVik.Forms.MDIContainer_CustomElements

Public Class FRM_KitBuilderBak
    Implements I_MdiDocument

#Region "Members"
    ''' <summary>
    ''' Created in InitWo and Nothing until open runs; the handlers below that call into it need
    ''' open to have run first.
    ''' </summary>
    Private m_WO As CCWO

    ''' <summary>
    ''' True from construction until the end of open. The count, unit price, site, condition and tab
    ''' handlers check it, so values filled in by InitCartouche are not pushed back into m_WO.
    ''' </summary>
    Private ChargementEnCours As Boolean = True
    Private Changement As Boolean = False

    Public ModeOuverture As Integer
    Private m_gridtools As CGridTool

    ''' <summary>
    ''' Work-order id, where 0 means a new order. Load opens the form itself only for 0, and InitWo,
    ''' initOuverture and InitCartouche all branch on it.
    ''' </summary>
    Public idWo As Integer

#End Region

#Region "Properties"


#End Region
    ''' <summary>
    ''' With this constructor idWo stays 0, so Load opens a new order.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' idWo is stored after InitializeComponent. Load calls open only when idWo is 0, so with this
    ''' constructor m_WO stays Nothing until open is called separately.
    ''' </summary>
    Public Sub New(ByVal idWo As Integer)
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        Me.idWo = idWo

    End Sub

    Public Event IndexLigneSpreadChanged(ByVal indexLigneSpread As Integer, ByVal NbLignes As Integer)
    Public Event ModeOuvertureChanged()
    Public Event FermerFRMReqInfos(ByVal IDPNSupprime As Integer)

    Private RangNouvelleLigne As Integer = 1
    Private dataSet As DataSet
    Private Lignes As New ArrayList
    Private margin As Decimal = 0
    Public FenetresEnfants As New ArrayList
    Private FenParent As Form
    Private idRef As Integer

    ''' <summary>
    ''' Copies of the module-level column-index constants, taken when the form is constructed.
    ''' </summary>
    Public SAVE_FPS_COL_PN_KIT_INDEX As Integer = FPS_COL_PN_KIT_INDEX
    Public SAVE_FPS_COL_PN_KIT_IDREF As Integer = FPS_COL_PN_KIT_IDREF
    Public SAVE_FPS_COL_PN_KIT_PN As Integer = FPS_COL_PN_KIT_PN
    Public SAVE_FPS_COL_PN_KIT_QTY As Integer = FPS_COL_PN_KIT_QTY
    Public SAVE_FPS_COL_PN_KIT_UOM As Integer = FPS_COL_PN_KIT_UOM
    Public SAVE_FPS_COL_PN_KIT_CHARACTERISTIC As Integer = FPS_COL_PN_KIT_CHARACTERISTIC
    Public FPS_COL_PN_KIT_NBCHARACTERISTIC As Integer = 0

    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal Value As Form)
            FenParent = Value
        End Set

    End Property

    Public WriteOnly Property IDPN() As Integer
        Set(ByVal Value As Integer)
            idRef = Value
        End Set
    End Property

    ''' <summary>
    ''' Lays out both grids. ColSpread has 15 slots (0 to 14) indexed by the FPS_COL_KIT_*
    ''' constants, so each constant must stay in that range. Only the line quantity, unit price,
    ''' estimated lead time, its unit and the serial number columns are left unlocked for editing.
    ''' </summary>
    Private Sub MiseEnFormSpread()

        Dim ColSpread(14) As SpreadColumn
        Dim nbCol As Integer = 0


        'Part number-----------------------------------------------------
        With ColSpread(FPS_COL_KIT_PN)
            .HeaderText = ressource.GetString("Header_PartNumber")
            .Width = FPS_COLWIDTH_PN
            .Champs = "PN"
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = FPS_COL_PN_KIT_PN_VISIBLE
            .Locked = True
        End With
        nbCol += 1

        'Quantite--------------------------------------------------------
        With ColSpread(FPS_COL_KIT_QTETOT)
            .HeaderText = ressource.GetString("Header_Qty")
            .Width = FPS_COLWIDTH_QTY
            .Champs = "QTE"
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Visible = True
            .Locked = True
        End With
        nbCol += 1

        'Unite-----------------------------------------------------------
        With ColSpread(FPS_COL_KIT_UOMTOT)
            .HeaderText = ressource.GetString("Header_UOM")
            .Width = FPS_COLWIDTH_UOM
            .Champs = "LIBELLE"
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
            .Locked = True
        End With
        nbCol += 1

        With ColSpread(FPS_COL_KIT_SEPARATOR)
            .Width = 1
        End With
        nbCol += 1


        'Quantite--------------------------------------------------------
        With ColSpread(FPS_COL_KIT_QTELGN)
            .HeaderText = ressource.GetString("Header_Qty")
            .Width = FPS_COLWIDTH_QTY
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Visible = True
            .Locked = False
        End With
        nbCol += 1

        'Unite-----------------------------------------------------------
        With ColSpread(FPS_COL_KIT_UOMLGN)
            .HeaderText = ressource.GetString("Header_UOM")
            .Width = FPS_COLWIDTH_UOM
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
            .Locked = True
        End With
        nbCol += 1

        'Condition-------------------------------------------------------
        With ColSpread(FPS_COL_KIT_CONDITION)
            .HeaderText = ressource.GetString("Header_Cond")
            .Width = FPS_COLWIDTH_CD
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
            .Locked = True
        End With
        nbCol += 1


        'Origine-----------------------------------------------------------
        With ColSpread(FPS_COL_KIT_ORIGINE)
            .HeaderText = "Origine"
            .Width = FPS_COLWIDTH_THIRD
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
            .Locked = True
        End With
        nbCol += 1


        'Missing qty-----------------------------------------------------------
        With ColSpread(FPS_COL_KIT_QTEREST)
            .Width = FPS_COLWIDTH_QTY
            .HeaderText = "Missing Qty"
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Visible = True
            .Locked = True
        End With
        nbCol += 1

        'Unit Price-----------------------------------------------------------
        With ColSpread(FPS_COL_KIT_MAXPUP)
            .HeaderText = "Unit Price"
            .Width = FPS_COLWIDTH_PRICE
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Visible = True
            .Locked = False
        End With
        nbCol += 1

        'Max Currency-----------------------------------------------------------
        With ColSpread(FPS_COL_KIT_MAXPUPCURR)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_CURRENCY
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
            .Locked = True
        End With
        nbCol += 1

        'Estimated LT Number-----------------------------------------------------------
        With ColSpread(FPS_COL_KIT_ESTIMATEDLT)
            .HeaderText = "Estimated LT"
            .Width = FPS_COLWIDTH_LEADTIME
            ' DecimalPlaces 0 shows the lead time as a whole number.
            Dim celltype As New FarPoint.Win.Spread.CellType.NumberCellType
            celltype.DecimalPlaces = 0
            .CellType = celltype
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Visible = True
            .Locked = False
        End With
        nbCol += 1

        'Estimated LT Label-----------------------------------------------------------
        With ColSpread(FPS_COL_KIT_ESTIMATEDLTCMB)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_LEADTIMEUNIT
            Dim celltype As New CSpreadCombo(New DataSet, 0)
            .CellType = celltype
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
            .Locked = False
        End With
        nbCol += 1


        'Serial Number-----------------------------------------------------------
        With ColSpread(FPS_COL_KIT_SN)
            .HeaderText = "Serial Number"
            .Width = FPS_COLWIDTH_SN
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
            .Locked = False
        End With
        nbCol += 1

        Dim combo_DV_Stockable As New ArrayList
        InitSpreadDevisEtCommande(FPS_Kit_Kit, ColSpread, combo_DV_Stockable, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect)
        ' In both header rows each of these cells spans two columns, so quantity/UOM, line
        ' quantity/UOM, price/currency and lead time/unit each share one title. This lines up only
        ' while the second column of each pair has the index right after the first.
        FPS_Kit_Kit.ColumnHeader.Cells.Get(0, FPS_COL_KIT_QTETOT).ColumnSpan = 2
        FPS_Kit_Kit.ColumnHeader.Cells.Get(1, FPS_COL_KIT_QTETOT).ColumnSpan = 2
        FPS_Kit_Kit.ColumnHeader.Cells.Get(0, FPS_COL_KIT_QTELGN).ColumnSpan = 2
        FPS_Kit_Kit.ColumnHeader.Cells.Get(1, FPS_COL_KIT_QTELGN).ColumnSpan = 2
        FPS_Kit_Kit.ColumnHeader.Cells.Get(0, FPS_COL_KIT_MAXPUP).ColumnSpan = 2
        FPS_Kit_Kit.ColumnHeader.Cells.Get(1, FPS_COL_KIT_MAXPUP).ColumnSpan = 2
        FPS_Kit_Kit.ColumnHeader.Cells.Get(0, FPS_COL_KIT_ESTIMATEDLT).ColumnSpan = 2
        FPS_Kit_Kit.ColumnHeader.Cells.Get(1, FPS_COL_KIT_ESTIMATEDLT).ColumnSpan = 2
        ' These are set after InitSpreadDevisEtCommande, so they replace the ExtendedSelect mode
        ' passed to it: whole rows are selected, several ranges at once.
        FPS_Kit_Kit.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        FPS_Kit_Kit.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FPS_Kit_Kit.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row


        'spread DN
        Dim colNum As Integer = 0
        Dim colDate As Integer = 1
        Dim colStatus As Integer = 2

        ' Four slots for the FPS_DN grid, of which indexes 0 to 2 are configured.
        Dim ColSpreadDN(3) As SpreadColumn

        With ColSpreadDN(colNum)
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Locked = True
            .Visible = True
            .HeaderText = "DN"
            .Width = FPS_COLWIDTH_NUMDOC
        End With

        With ColSpreadDN(colDate)
            .CellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
            .Locked = True
            .Visible = True
            .HeaderText = "Date"
            .Width = FPS_COLWIDTH_DATE
        End With

        With ColSpreadDN(colStatus)
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Visible = True
            .Locked = True
            .HeaderText = "Status"
            .Width = FPS_COLWIDTH_STATUS
        End With

        InitSpread(FPS_DN.Sheets(0), ColSpreadDN, 0, FarPoint.Win.Spread.OperationMode.SingleSelect, 18)



    End Sub

    Private Sub LoadSpreadInfos()
        Me.m_WO.LoadSpreadInfos()

    End Sub

    ''' <summary>
    ''' Styles the form, then opens it only for a new order (idWo 0).
    ''' </summary>
    Private Sub FRM_KitBuilder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitStyle(Me)

        If Me.idWo = 0 Then
            Me.open()
        End If

    End Sub

    ''' <summary>
    ''' KeyPress is raised before the typed character reaches the text box, so this parses the text
    ''' as it was before the key, and TextChanged handles the new text. Text that is not a whole
    ''' number, such as 2.5 or an empty box, throws in Integer.Parse and is ignored, leaving NbKit
    ''' unchanged. Unlike TextChanged, this handler does not check ChargementEnCours.
    ''' </summary>
    Private Sub TBX_NBR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_NBR.KeyPress
        Try
            Me.m_WO.NbKit = CDec(Integer.Parse(TBX_NBR.Text))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only whole numbers reach NbKit: "3" becomes 3D, while "3.5" fails Integer.Parse and is
    ''' ignored. While loading, InitCartouche sets this text and the flag skips it.
    ''' </summary>
    Private Sub TBX_NBR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_NBR.TextChanged
        If Not ChargementEnCours Then
            Try
                Me.m_WO.NbKit = CDec(Integer.Parse(TBX_NBR.Text))
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' For an existing order (idWo &gt; 0) only the kit choice and PN editing are locked. For a new
    ''' order every top-level control is disabled and only the PN box, kit button and site list are
    ''' re-enabled, so a kit must be chosen first; BTN_Choose_Kit_Click enables the rest.
    ''' </summary>
    Public Sub initOuverture()

        If Me.idWo > 0 Then

            Me.BTN_Choose_Kit.Enabled = False
            Me.TBX_PN.ReadOnly = True
        Else
            For Each Ctrl As Control In Me.Controls
                Ctrl.Enabled = False
            Next
            Me.TBX_PN.Enabled = True
            Me.BTN_Choose_Kit.Enabled = True
            Me.CBX_SITE.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' InitWo must come first, because the grid-tool, structure, spread-info and header steps all
    ''' call m_WO. The grids are formatted before m_WO receives the grid tool and loads the
    ''' structure. ChargementEnCours is cleared only after InitCartouche, so its assignments are not
    ''' pushed back. Returns True in every case.
    ''' </summary>
    Public Function open() As Boolean

        Me.InitWo(Me.idWo)

        Me.initOuverture()

        Me.MiseEnFormSpread()

        ' Grid tool on sheet 0 of FPS_Kit, a different grid from FPS_Kit_Kit, which m_WO was built
        ' with.
        Me.m_gridtools = New CGridTool(Me.FPS_Kit, 0)

        Me.m_WO.initGridTool(Me.m_gridtools)
        Me.m_WO.loadStructureKit()

        Me.LoadSpreadInfos()

        Me.InitCartouche()


        Me.ChargementEnCours = False
        Me.Show()
        Return True
    End Function

    ''' <summary>
    ''' For an Integer, Nothing is 0, so both the default and an explicit 0 call getNewWO, and any
    ''' other id loads that order. Each call replaces m_WO with a new CCWO.
    ''' </summary>
    Private Sub InitWo(Optional ByVal idWo As Integer = Nothing)

        Me.m_WO = New CCWO(Me.FPS_Kit_Kit, Me)

        If idWo = Nothing Then
            Me.m_WO.getNewWO()
        Else
            Me.m_WO.getExistingWO(idWo)
        End If

    End Sub

    ''' <summary>
    ''' Fills the site, currency and condition lists, then either copies the order's values into the
    ''' header or sets defaults for a new order. The idWo tested here is the form's field, where
    ''' Nothing again means 0.
    ''' </summary>
    Private Sub InitCartouche()

        ' Limits the sites to those linked to the current user through UTILISATEURSITE; the list
        ' shows NOM and returns IDTIERS.
        Dim dataSite As DataSet = webFreeRequest.ExecuteRequest("SELECT TIERS.IDTIERS, TIERS.NOM FROM UTILISATEUR INNER JOIN UTILISATEURSITE ON UTILISATEURSITE.IDUTILISATEUR = UTILISATEUR.IDUTILISATEUR INNER JOIN TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE WHERE UTILISATEUR.IDUTILISATEUR = " & User.IDUser)
        Me.CBX_SITE.DataSource = dataSite.Tables.Item(0)
        Me.CBX_SITE.DisplayMember = "NOM"
        Me.CBX_SITE.ValueMember = "IDTIERS"

        Dim dataDevise As DataSet = webFreeRequest.ExecuteRequest("SELECT IDDEVISE, LIBELLE FROM DEVISE")
        Me.CBX_UnitPriceDevise.DataSource = dataDevise.Tables.Item(0)
        Me.CBX_UnitPriceDevise.DisplayMember = "LIBELLE"
        Me.CBX_UnitPriceDevise.ValueMember = "IDDEVISE"


        Dim CondDataSet As DataSet = webFreeRequest.ExecuteRequest("SELECT LIBELLE AS CONDLIBELLE, IDCOND FROM COND")
        Me.CBX_Cond.DataSource = CondDataSet.Tables.Item(0)
        Me.CBX_Cond.DisplayMember = "CONDLIBELLE"
        Me.CBX_Cond.ValueMember = "IDCOND"

        ' The deadline picker is editable only when m_WO reports IsExpiry.
        DTP_DEADLINE.Enabled = Me.m_WO.IsExpiry


        If idWo <> Nothing Then
            Me.TBX_PN.Text = m_WO.LibelleKit
            Me.CBX_SITE.SelectedValue = Me.m_WO.getIdSite
            Me.LBL_UomBase.Text = Me.m_WO.Uom
            Me.CBX_UnitPriceDevise.SelectedValue = Me.m_WO.IdDevise
            Me.CBX_Cond.SelectedValue = Me.m_WO.IdCond
            Me.TBX_NBR.Text = CStr(Me.m_WO.NbKit)
            Me.TBX_UnitPrice.Text = CStr(Me.m_WO.UnitPrice)
            Me.CBX_SITE.SelectedValue = Me.m_WO.getIdSite
            Me.TBX_NumDoc.Text = m_WO.NumDoc

        Else
            TBX_PN.Text = ""
            ' Defaults for a new order: the user's site at Sites(1), a count of 1, a price of 0,
            ' currency id 2 and condition id 1. These events fire while ChargementEnCours is True,
            ' so m_WO keeps its own values.
            Me.CBX_SITE.SelectedValue = User.Sites(1)
            Me.LBL_UomBase.Text = "USD"
            Me.TBX_NBR.Text = CStr(1)
            Me.CBX_UnitPriceDevise.SelectedValue = 2
            Me.TBX_UnitPrice.Text = CStr(0)
            Me.CBX_Cond.SelectedValue = 1
            Me.TBX_UnitPrice.Text = CStr(0)

        End If

    End Sub

    Private Sub UpdateDatasWOTab()


    End Sub

    ''' <summary>
    ''' Passes sender straight to m_WO.ajouteInfosPn.
    ''' </summary>
    Public Sub ajouteInfosPn(ByVal sender As Object)

        m_WO.ajouteInfosPn(sender)

    End Sub

    Private Sub AffichePnInfosForm()

        m_WO.affichePNInfosForm()

    End Sub

    Private Sub CTXMNU_REQUISITION_VIEW_INFOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_VIEW_INFOS.Click
        Me.AffichePnInfosForm()
    End Sub


    Private Sub FPS_Kit_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles FPS_Kit.Change


    End Sub

    ''' <summary>
    ''' The context-menu items pass no row or selection; they only forward the click to m_WO.
    ''' </summary>
    Private Sub CTXMNU_REQUISITION_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_REMOVE.Click
        m_WO.remove()
    End Sub

    Private Sub CTXMNU_REQUISITION_VIEW_PN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_VIEW_PN.Click
        m_WO.viewPN()
    End Sub

    Private Sub CTXMNU_REQUISITION_VIEW_ORIGIN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_VIEW_ORIGIN.Click
        m_WO.viewOrigin()
    End Sub

    ''' <summary>
    ''' Starts work on the chosen kit: it unlocks the top-level controls, reserves a document number
    ''' through m_WO and shows it, then freezes the PN, number, site and this button so the kit
    ''' cannot change once the number is taken. FlagModified is set before loading, so closing or
    ''' switching tab will ask to save, and a declined save releases the number through
    ''' AnnuleResaNumDoc.
    ''' </summary>
    Private Sub BTN_Choose_Kit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Choose_Kit.Click

        'deverouillage de tous les champs

        For Each ctrl As Control In Me.Controls
            ctrl.Enabled = True
        Next

        'aquiere un numdoc de resa pour ouverture de commande

        m_WO.getNumdoc()

        Me.TBX_NumDoc.Text = m_WO.NumDoc


        'chargement de la structure
        Me.TBX_PN.ReadOnly = True
        Me.TBX_NumDoc.ReadOnly = True
        Me.CBX_SITE.Enabled = False
        Me.BTN_Choose_Kit.Enabled = False
        Me.m_WO.FlagModified = True
        Me.m_WO.loadStructureKit(TBX_PN.Text)
    End Sub

    ''' <summary>
    ''' Fixed capability answers for the MDI container; of these four properties only MenuEnable
    ''' returns True.
    ''' </summary>
    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return False
        End Get
    End Property

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument

    End Sub

    ''' <summary>
    ''' Close raises the Closing handler below, so unsaved work still gets the save prompt.
    ''' </summary>
    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument

    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument

    End Sub

    ''' <summary>
    ''' Saves only on Yes. No changes nothing, and TabWO_SelectedIndexChanged relies on that to send
    ''' the user back to the first tab.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Me.m_WO.save(User.IDUser)
        End If
    End Sub

    ''' <summary>
    ''' Validated fires when focus leaves the list, so IdCond updates on leaving rather than on each
    ''' selection. CInt of a missing selection (Nothing) gives 0.
    ''' </summary>
    Private Sub CBX_Cond_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_Cond.Validated
        If Not ChargementEnCours Then
            Me.m_WO.IdCond = CInt(Me.CBX_Cond.SelectedValue)
        End If
    End Sub

    Private Sub TBX_UnitPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_UnitPrice.TextChanged
        Try
            Dim Val As Decimal
            ' Text that does not parse is ignored, as in TBX_NBR_KeyPress. Parsing runs before
            ' the loading check. Decimal.TryParse uses the current culture's decimal separator.
            If Not Decimal.TryParse(TBX_UnitPrice.Text, Val) Then
                Return
            End If

            If Not ChargementEnCours Then
                Me.m_WO.UnitPrice = Val
            End If

        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its original stack trace.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Setting DataSource and SelectedValue in InitCartouche raises this during loading, and the
    ''' flag skips it. After loading, each change goes straight to m_WO.
    ''' </summary>
    Private Sub CBX_SITE_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedValueChanged
        If Not ChargementEnCours Then
            Me.m_WO.setIdSite(CInt(CBX_SITE.SelectedValue))
        End If
    End Sub

    ''' <summary>
    ''' Prompts only when the order is new or modified. e.Cancel is never set, so the form closes
    ''' whichever answer is given.
    ''' </summary>
    Private Sub FRM_KitBuilder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If m_WO.FlagCreation = True OrElse m_WO.FlagModified = True Then
            Me.SaveBeforeQuit()
        End If
    End Sub

    ''' <summary>
    ''' On No, the document number reserved in BTN_Choose_Kit_Click is cancelled instead of staying
    ''' held.
    ''' </summary>
    Private Sub SaveBeforeQuit()
        If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Me.m_WO.save(User.IDUser)
        Else
            Me.m_WO.AnnuleResaNumDoc()
        End If
    End Sub


    ''' <summary>
    ''' The up-down control's Decimal value is passed as the kit quantity.
    ''' </summary>
    Private Sub btn_DN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DN.Click
        Me.m_WO.createDN(Me.nup_qteKitsASortir.Value)
    End Sub

    Private Sub btn_RF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RF.Click
        Me.m_WO.createRF(Me.nup_qteDisponible.Value)
    End Sub

    ''' <summary>
    ''' Entering tab 1 with unsaved work prompts through SaveDocument. If the flags are still set
    ''' afterwards, for example after answering No, the selection returns to tab 0. That
    ''' reassignment raises this event again with index 0, which does nothing.
    ''' </summary>
    Private Sub TabWO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabWO.SelectedIndexChanged

        If Not ChargementEnCours And Me.TabWO.SelectedIndex = 1 Then
            If m_WO.FlagCreation = True OrElse m_WO.FlagModified = True Then
                Me.SaveDocument()

                If m_WO.FlagCreation = True OrElse m_WO.FlagModified = True Then
                    Me.TabWO.SelectedIndex = 0

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Holds a header label together with the number of columns it covers.
    ''' </summary>
    Private Class ColHeader

        Public m_Libelle As String
        Public m_NbCol As Integer
        Public Sub New(ByVal Libelle As String, ByVal NbCol As Integer)
            Me.m_Libelle = Libelle
            Me.m_NbCol = NbCol
        End Sub

    End Class


End Class
