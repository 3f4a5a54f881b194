' Shows a filterable list of one kind of repair, exchange or work-order document in an MDI child
' window, and lets the user open, create, close or delete entries from a context menu chosen per
' list type. The constructor fixes the list type and mode, picks the typed dataset, context menu
' and status manager, and hands them to a CGridBinderSPM, which owns the filter row, the binding
' source and the obsolete state. refreshData loads rows: it sends the binder's filter dataset plus
' m_manualFilter to the matching service, reads the result into a fresh dataset, rebinds it and
' translates the status column. The setMode methods set m_manualFilter before a load. In Selection
' mode the form ends with DialogResult.OK so the caller can read SelectedRow or SelectedRows.
Imports SPM_Core
Imports TalvoVia

Public Class FRM_DocListe
    Implements IDataGridViewFiltreListener, PeldeRex.IGridLocalLoad
    ''' <summary>
    ''' Kinds of list the form can build. Only the first six values, and aliases equal to them, pass
    ''' the constructor, so PKG, Requisition and aliases such as DELIVERY or CommandeClient throw
    ''' there. For example RFG equals RepairOrder (1), so it builds the repair-order list.
    ''' Requisition = 7 places it one past PKG, which is 6.
    ''' </summary>
    Enum ETypeNewList
        RepairRequisition
        RepairOrder
        ExchangeClientFlat
        ExchangeClientCost
        EO
        WO
        PKG
        ' Names used by the address, contact and forwarding agent controls, on the values above
        ' where they mean the same document.
        RepairRequest = RepairRequisition
        REPAIR_REQ = RepairRequisition
        reqClient = RepairRequisition
        RFA = RepairRequisition
        RepairOrderE = RepairOrder
        REPAIR_CMD_FOUR = RepairOrder
        cmdFour = RepairOrder
        RFG = RepairOrder
        ExchangeE = ExchangeClientFlat
        EXCHANGE_CLIENT = ExchangeClientFlat
        excClient = ExchangeClientFlat
        ExchangeClient = ExchangeClientFlat
        RFI = ExchangeClientFlat
        EXCHANGE_CMD_FOUR = EO
        ExchangeFour = EO
        RFE_PACKAGE = EO
        DELIVERY = PKG
        ' Documents that have no list here.
        Requisition = 7
        CommandeClient = Requisition
        cmdClient = Requisition
    End Enum
    ''' <summary>
    ''' Filter kind that the constructor derives from the list type and stores in m_typeFiltre. For
    ''' example, ExchangeClientCost gives Exc_CostClient.
    ''' </summary>
    Enum TypeFiltreRepair
        RRQ_All
        RRQ_ToInvoice
        RRQ_WaitOrInReceipt
        RO_All
        EXC
        Exc_FlatClient
        Exc_CostClient
        EO_All
        WO_All
    End Enum
    ''' <summary>
    ''' Standard lists open documents from the grid. Selection lists act as a picker: they finish
    ''' with DialogResult.OK, and the open handlers close the form after opening a document.
    ''' </summary>
    Enum EModeListe
        Standard
        Selection
    End Enum

    ''' <summary>
    ''' List type fixed by the constructor. Every Select Case in the form branches on it and throws
    ''' for values it does not handle.
    ''' </summary>
    Private type As ETypeNewList

    Private m_mode As EModeListe
    Private m_typeFiltre As TypeFiltreRepair
    ''' <summary>
    ''' Extra condition text passed to each service getListe call beside the binder's filter. Each
    ''' value built here starts with "and", and an empty string adds no condition. setModeAll clears
    ''' it without reloading.
    ''' </summary>
    Private m_manualFilter As String = ""
    ''' <summary>
    ''' Grid binder that holds the filter dataset (getDataSetFiltre), the binding source (Bind), the
    ''' obsolete calculation and the descriptor updated on closing.
    ''' </summary>
    Private m_gb As PeldeRex.CGridBinder
    ''' <summary>
    ''' Typed dataset of the rows on screen. It is replaced on every refresh, and traductStatus
    ''' rewrites the statut column of its first table.
    ''' </summary>
    Private m_dts As New DataSet
    ''' <summary>
    ''' Set through the IGridLocalLoad setObsolete and cleared by each refreshData. When it is true,
    ''' btn_obso is shown so the user can reload.
    ''' </summary>
    Private m_obsolete As Boolean
    Private m_gridSel As CDatagridviewSelectionManager
    ''' <summary>
    ''' Row under the last double-click on a document row.
    ''' </summary>
    Private m_selection As DataRow

    ''' <summary>
    ''' Builds the list in a fixed order: the type check and filter mapping, the grid listener, the
    ''' per-type dataset, menu and status manager, then the binder, rights, title and menu items.
    ''' The binder must exist before anything reads m_gb. No rows are loaded here. Rows come from a
    ''' later refreshData, through a setMode method, the button, Enter in the filter row or a
    ''' display-all item.
    ''' </summary>
    Public Sub New(ByVal type As ETypeNewList, ByVal mode As EModeListe)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        Select Case type
            Case ETypeNewList.RepairOrder : m_typeFiltre = TypeFiltreRepair.RO_All
            Case ETypeNewList.RepairRequisition : m_typeFiltre = TypeFiltreRepair.RRQ_All
            Case ETypeNewList.ExchangeClientFlat : m_typeFiltre = TypeFiltreRepair.Exc_FlatClient
            Case ETypeNewList.ExchangeClientCost : m_typeFiltre = TypeFiltreRepair.Exc_CostClient
            Case ETypeNewList.EO : m_typeFiltre = TypeFiltreRepair.EO_All
            Case ETypeNewList.WO : m_typeFiltre = TypeFiltreRepair.WO_All
            Case Else : Throw New Exception("FRM_DocListe.New : type '" & type.ToString & "' non géré.")
        End Select
        Me.type = type
        m_mode = mode

        DebutAttente()

        m_gridSel = New CDatagridviewSelectionManager(Me.grid_liste2)
        ' The grid sends its filter callbacks (Enter, obsolete state) to the
        ' IDataGridViewFiltreListener members of this form.
        grid_liste2.Listener = Me

        Dim st As CStatutManager
        Dim statutIndex As Integer

        ' Picks the data pieces per type. Both exchange-client lists share the dataset, menu,
        ' status manager and status index 2049, and differ only in title and filter kind.
        Select Case type
            Case ETypeNewList.RepairOrder
                statutIndex = 2021
                m_dts = New DTS_rep_ListeRepairOrder
                grid_liste2.ContextMenuStrip = Me.ctx_repOrder
                st = New CStatutManager_RO
            Case ETypeNewList.RepairRequisition
                statutIndex = 2015
                m_dts = New DTS_rep_ListeRepairReq
                grid_liste2.ContextMenuStrip = Me.ctx_repReq
                st = New CStatutManager_RRQ
            Case ETypeNewList.ExchangeClientFlat
                statutIndex = 2049
                m_dts = New DTS_Exc_ListeCmdClient
                grid_liste2.ContextMenuStrip = Me.ctx_excClient
                st = New CStatutManager_EXC
            Case ETypeNewList.ExchangeClientCost
                statutIndex = 2049
                m_dts = New DTS_Exc_ListeCmdClient
                grid_liste2.ContextMenuStrip = Me.ctx_excClient
                st = New CStatutManager_EXC
            Case ETypeNewList.EO
                statutIndex = 2058
                m_dts = New DTS_Exc_ListeCmdFour
                grid_liste2.ContextMenuStrip = Me.ctx_excFour
                st = New CStatutManager_EO
            Case ETypeNewList.WO
                statutIndex = 2075
                m_dts = New DTS_KIT_LISTEWORKORDER
                grid_liste2.ContextMenuStrip = Me.ctx_workOrder
                st = New CStatutManager_WO
            Case Else : Throw New Exception("FRM_DocListe.FRM_DocListe_Load : type '" & type.ToString & "' non géré.")
        End Select

        ' The binder gets the empty typed dataset first and this form as its filter listener
        ' second. FRM_DocListe_Activated repeats setModeFiltre once, when the form is first
        ' activated.
        m_gb = New CGridBinderSPM(statutIndex, grid_liste2, st)
        m_gb.setDataSource(m_dts)
        m_gb.setModeFiltre(Me)
        initDroits()

        setTitle()
        initCtx()
        FinAttente(False)
    End Sub
    ''' <summary>
    ''' Clears the extra condition only. The grid keeps its rows until the next refreshData.
    ''' </summary>
    Public Sub setModeAll()
        m_manualFilter = ""
    End Sub
    ''' <summary>
    ''' Restricts the list to one client's repair requisitions and allows several rows to be picked
    ''' for SelectedRows. With idClient 42 the filter becomes "and idclient = 42 and (idstatut &gt;=
    ''' 80)", and the list reloads with displayAll.
    ''' </summary>
    Public Sub setModeRRQToInvoice(idClient As Integer)
        m_manualFilter = "and idclient = " & idClient & " and (idstatut >= " & 80 & ")"
        grid_liste2.MultiSelection = True
        refreshData(True)
    End Sub
    Public Sub setModeEXCToInvoice(idClient As Integer)
        ' Each exchange-type pair has its own status threshold. With idClient 42 the filter reads
        ' "and idtiers_customer = 42 and ((idstatut > 115 and (idexctype = 1 or idexctype = 3)) or
        ' (idstatut > 137 and (idexctype = 2 or idexctype = 4)))".
        Dim excOrderStatut As String = "(idstatut > " & 115 & " and (idexctype = 1 or idexctype = 3))"
        Dim eoStatut As String = "(idstatut > " & 137 & " and (idexctype = 2 or idexctype = 4))"
        m_manualFilter = "and idtiers_customer = " & idClient & " and (" & excOrderStatut & " or " & eoStatut & ")"
        grid_liste2.MultiSelection = True
        refreshData(True)
    End Sub
    ''' <summary>
    ''' Same pattern as the requisition invoicing mode, keyed on the repair shop instead of the
    ''' client.
    ''' </summary>
    Public Sub setModeROToInvoice(idFour As Integer)
        m_manualFilter = "and idtiers_repairshop = " & idFour & " and (idstatut >= " & 100 & ")"
        grid_liste2.MultiSelection = True
        refreshData(True)
    End Sub
    ''' <summary>
    ''' Same pattern, keyed on the exchange supplier.
    ''' </summary>
    Public Sub setModeEOToInvoice(idFour As Integer)
        m_manualFilter = "and idtiers_four = " & idFour & " and (idstatut >= " & 155 & ")"
        grid_liste2.MultiSelection = True
        refreshData(True)
    End Sub
    ''' <summary>
    ''' The receive and work-order modes replace the filter and reload, but they leave
    ''' MultiSelection as it is.
    ''' </summary>
    Public Sub setModeRRQToReceive()
        m_manualFilter = "and (idstatut = " & 70 & " or idstatut = " & 71 &
            ")"
        refreshData(True)
    End Sub
    Public Sub setModeEOToReceive()
        m_manualFilter = "and idstatut = " & 154
        refreshData(True)
    End Sub
    Public Sub setModeWOFromReceipt()
        m_manualFilter = "and idstatut < " & 162
        refreshData(True)
    End Sub

    ''' <summary>
    ''' Builds the same condition as setModeWOFromReceipt.
    ''' </summary>
    Public Sub setModeWOFromDelivery()
        m_manualFilter = "and idstatut < " & 162
        refreshData(True)
    End Sub

    ''' <summary>
    ''' Appends with &amp;= instead of replacing, so any condition already in m_manualFilter stays
    ''' in front of this one. The same applies in setModeExcClientToDeliver.
    ''' </summary>
    Public Sub setModeExcClientToReceive()
        m_manualFilter &= "and (idstatut = " & 116 & " or idstatut = " & 138 & ")"
        refreshData(True)
    End Sub
    Public Sub setModeExcClientToDeliver()
        m_manualFilter &= "and (idstatut = " & 115 & " or idstatut = " & 137 & ")"
        refreshData(True)
    End Sub

    Public ReadOnly Property TypeListe() As ETypeNewList
        Get
            Return type
        End Get
    End Property

    Public ReadOnly Property ModeListe() As EModeListe
        Get
            Return m_mode
        End Get
    End Property

    ''' <summary>
    ''' Sets the window caption from a localized string per list type. Both exchange-client lists
    ''' use different keys.
    ''' </summary>
    Public Sub setTitle()
        Select Case type
            Case ETypeNewList.RepairOrder : Me.Text = GetLocalStr("Title_List_RepairOrder")
            Case ETypeNewList.RepairRequisition : Me.Text = GetLocalStr("Title_List_RepairReq")
            Case ETypeNewList.ExchangeClientFlat : Me.Text = GetLocalStr("Title_List_ExcClient")
            Case ETypeNewList.ExchangeClientCost : Me.Text = GetLocalStr("Title_List_ExcClientCost")
            Case ETypeNewList.EO : Me.Text = GetLocalStr("Title_List_ExchangeOrder")
            Case ETypeNewList.WO : Me.Text = GetLocalStr("Title_List_WorkOrder")
            Case Else : Throw New Exception("FRM_DocListe.setTitle : type '" & type.ToString & "' non géré.")
        End Select
    End Sub
    Private m_alreadyactivated As Boolean = False
    ''' <summary>
    ''' The binder's filter mode is applied again only on the first activation. Later activations,
    ''' for example switching MDI windows, leave it alone.
    ''' </summary>
    Private Sub FRM_DocListe_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_alreadyactivated = False Then
            m_gb.setModeFiltre(Me)
        End If
        m_alreadyactivated = True
    End Sub

    ''' <summary>
    ''' The binder's descriptor is updated on every close, whatever the close reason.
    ''' </summary>
    Private Sub FRM_DocListe_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_gb.updateDescriptor()
    End Sub

    Private Sub FRM_DocListe_Load(sender As Object, e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reloads with the current filter row and m_manualFilter, and displayAll False.
        refreshData()
    End Sub

    Private Function isDisplayAllAllowed() As Boolean
        Dim dts As DataSet = m_gb.getDataSetFiltre

        Select Case type
            Case ETypeNewList.RepairOrder
                Dim row As DTS_rep_ListeRepairOrder.TBL_REP_CMDFOURRow = dts.Tables(0).Rows(0)

            Case ETypeNewList.RepairRequisition
                Dim row As DTS_rep_ListeRepairReq.TBL_REP_CMDCLIENTRow = dts.Tables(0).Rows(0)

            Case ETypeNewList.ExchangeClientFlat
                Dim row As DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow = dts.Tables(0).Rows(0)

            Case ETypeNewList.EO
                Dim row As DTS_Exc_ListeCmdFour.TBL_VEXC_LISTECMDFOURRow = dts.Tables(0).Rows(0)

            Case ETypeNewList.WO
                Dim row As DTS_KIT_LISTEWORKORDER.TBL_VKIT_LISTEWORow = dts.Tables(0).Rows(0)

            Case Else : Throw New Exception("FRM_DocListe.isDiplayAllAllowed : type '" & type.ToString & "' non géré.")
        End Select
    End Function


    ''' <summary>
    ''' Loads the list: it picks the service for the list type, passes the binder's filter dataset
    ''' and m_manualFilter, and gets back a binary serializer. A new typed dataset is created each
    ''' time, so rows from the previous load are not kept.
    ''' </summary>
    Private Sub refreshData(Optional ByVal displayAll As Boolean = False)
        Dim bnr As AMS_DBTools.CDatasetBinarySerializer

        Select Case type
            Case ETypeNewList.RepairOrder

                If displayAll Then
                    bnr = rs_RepairCmdFour.getListe(m_gb.getDataSetFiltre, m_manualFilter)
                Else
                    Dim dtsSelection As DataSet = m_gb.getDataSetFiltre
                    bnr = rs_RepairCmdFour.getListe(dtsSelection, m_manualFilter)
                End If
                m_dts = New DTS_rep_ListeRepairOrder
            Case ETypeNewList.RepairRequisition
                If displayAll Then
                    bnr = rs_RepairReq.getListe(m_gb.getDataSetFiltre, m_manualFilter)
                Else
                    bnr = rs_RepairReq.getListe(m_gb.getDataSetFiltre, m_manualFilter)
                End If
                m_dts = New DTS_rep_ListeRepairReq

            Case ETypeNewList.ExchangeClientFlat
                If displayAll Then
                    bnr = rs_ExchangeClient.getListe(m_gb.getDataSetFiltre, m_manualFilter)
                Else
                    bnr = rs_ExchangeClient.getListe(m_gb.getDataSetFiltre, m_manualFilter)
                End If
                m_dts = New DTS_Exc_ListeCmdClient

            Case ETypeNewList.ExchangeClientCost
                bnr = rs_ExchangeClient.getListe(m_gb.getDataSetFiltre, m_manualFilter)
                m_dts = New DTS_Exc_ListeCmdClient

            Case ETypeNewList.EO
                bnr = rs_ExchangeFour.getListe(m_gb.getDataSetFiltre, m_manualFilter)
                m_dts = New DTS_Exc_ListeCmdFour

            Case ETypeNewList.WO
                bnr = rs_WorkOrder.getListe(m_gb.getDataSetFiltre, m_manualFilter)
                m_dts = New DTS_KIT_LISTEWORKORDER

            Case Else : Throw New Exception("FRM_DocListe.refreshData : type '" & type.ToString & "' non géré.")
        End Select

        ' ReadDataIntoDataSet fills the new typed dataset. The binder and its binding source both
        ' receive that instance so the grid shows it.
        bnr.ReadDataIntoDataSet(m_dts)
        m_gb.setDataSource(m_dts)

        m_gb.Bind.DataSource = m_dts
        ' A fresh load is current, so the obsolete flag and the reload button are reset.
        m_obsolete = False
        btn_obso.Visible = False
        ' Translation runs after binding and edits the bound rows in place.
        traductStatus()

    End Sub
    ''' <summary>
    ''' Replaces each row's status code with its localized text. Rows whose statut is DBNull are
    ''' skipped. When the lookup gives Nothing or text starting with "[", for example "[Closed]",
    ''' the cell keeps its original code. Every dataset used here must have a statut column in its
    ''' first table.
    ''' </summary>
    Public Sub traductStatus()
        Dim trad As CTranslator = CTranslator.getInstance
        Dim stLocal As String = ""
        For i As Integer = 0 To m_dts.Tables(0).Rows.Count - 1
            If TypeOf m_dts.Tables(0).Rows(i).Item("statut") Is DBNull Then Continue For
            stLocal = trad.getLocalStr(CType(m_dts.Tables(0).Rows(i).Item("statut"), String))
            If Not stLocal Is Nothing AndAlso Not stLocal.StartsWith("[") Then
                m_dts.Tables(0).Rows(i).Item("statut") = stLocal
            End If
        Next
    End Sub
    ''' <summary>
    ''' Called by the grid when Enter is pressed in the filter row, so typed filters take effect by
    ''' reloading.
    ''' </summary>
    Public Sub EnterKeyPressed() Implements IDataGridViewFiltreListener.EnterKeyPressed
        refreshData()
    End Sub

    ''' <summary>
    ''' Binder-side setter. It keeps the flag and the button visibility in step.
    ''' </summary>
    Public Sub setObsolete(obsolete As Boolean) Implements PeldeRex.IGridLocalLoad.setObsolete
        m_obsolete = obsolete
        btn_obso.Visible = m_obsolete
    End Sub

    ''' <summary>
    ''' Reports the flag last set by setObsolete(Boolean) or cleared by refreshData.
    ''' </summary>
    Public Function isObsolete() As Boolean Implements IDataGridViewFiltreListener.isObsolete
        Return m_obsolete
    End Function

    Public Sub calcObsolete(apply As Boolean) Implements IDataGridViewFiltreListener.calcObsolete
        m_gb.calcObsolete(apply)
    End Sub

    Private Sub btn_obso_Click(sender As Object, e As System.EventArgs) Handles btn_obso.Click
        refreshData()
    End Sub

    ''' <summary>
    ''' The listener overload only shows the button. m_obsolete is not changed, so isObsolete keeps
    ''' its previous value.
    ''' </summary>
    Public Sub setObsolete() Implements IDataGridViewFiltreListener.setObsolete
        btn_obso.Visible = True
    End Sub

    ''' <summary>
    ''' Acts on the binding source's current row, not on e.RowIndex, once the row index check
    ''' passes.
    ''' </summary>
    Private Sub grid_liste2_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_liste2.CellDoubleClick
        ' Grid rows 0 and 1 are not document rows (row 0 is the filter row cleared by
        ' clearFilter), so double-clicks there do nothing.
        If e.RowIndex < 2 Then Exit Sub
        m_selection = CType(m_gb.Bind.Current, DataRowView).Row
        If m_mode = EModeListe.Standard Then
            Select Case type
                Case ETypeNewList.RepairOrder
                    ctx_repRo_Open_Click(Nothing, Nothing)
                Case ETypeNewList.RepairRequisition
                    ctx_repReq_open_Click(Nothing, Nothing)
                Case ETypeNewList.ExchangeClientFlat
                    ctx_excClient_Open_Click(Nothing, Nothing)
                Case ETypeNewList.EO
                    ctx_excFour_Open_Click(Nothing, Nothing)
                Case ETypeNewList.WO
                    ctx_workOrder_open_Click(Nothing, Nothing)

                ' The cost exchange list opens documents with the same exchange-client form as the
                ' flat list.
                Case ETypeNewList.ExchangeClientCost
                    ctx_excClient_Open_Click(Nothing, Nothing)
                Case Else : Throw New Exception("FRM_DocListe.cellDoubleClick : type '" & type.ToString & "' non géré.")
            End Select

        Else
            ' Setting DialogResult ends a ShowDialog call. The caller then reads SelectedRow or
            ' SelectedRows.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Row of Bind.Current, the binding source's current item, whatever the grid highlights. Column
    ''' 0 of that row is the document id that the menu handlers use.
    ''' </summary>
    ReadOnly Property SelectedRow() As System.Data.DataRow
        Get
            Return CType(m_gb.Bind.Current, DataRowView).Row
        End Get
    End Property
    ''' <summary>
    ''' Walks the grid's selected rows and skips indices 0 and 1. Each remaining grid index is used
    ''' directly as the index into Bind, so grid rows and Bind items are taken to share indices.
    ''' </summary>
    ReadOnly Property SelectedRows() As IList(Of DataRow)
        Get
            Dim res As New List(Of DataRow)
            For Each drw As DataGridViewRow In Me.grid_liste2.SelectedRows
                If drw.Selected And drw.Index > 1 Then
                    res.Add(CType(m_gb.Bind.Item(drw.Index), DataRowView).Row)
                End If
            Next
            Return res
        End Get
    End Property

    ''' <summary>
    ''' Opens the current document by its id in column 0 through CDocMDI. Rows with a DBNull id are
    ''' ignored. In Selection mode the list closes after opening.
    ''' </summary>
    Private Sub ctx_repReq_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_repReq_open.Click
        If SelectedRow Is Nothing Then Exit Sub
        If TypeOf SelectedRow(0) Is DBNull Then Exit Sub
        CDocMDI.open(Of FRM_RepairReq)(CInt(SelectedRow(0)))
        If m_mode <> EModeListe.Standard Then Me.Close()
    End Sub

    ''' <summary>
    ''' Creates a new repair requisition. Here it is Standard mode that closes the list.
    ''' </summary>
    Private Sub ctx_repReq_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_repReq_New.Click
        CDocMDI.create(Of FRM_RepairReq)()
        If m_mode = EModeListe.Standard Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Empties the filter row before reloading, so only m_manualFilter narrows the result.
    ''' </summary>
    Private Sub ctx_repReq_displayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_repReq_displayAll.Click
        clearFilter()
        refreshData(True)
    End Sub

    ''' <summary>
    ''' Sets every cell of grid row 0, the filter row, to Nothing before the display-all reload that
    ''' follows.
    ''' </summary>
    Private Sub clearFilter()
        For Each cel As DataGridViewCell In grid_liste2.Rows(0).Cells
            ' A column that refuses Nothing (STATUT, an Integer) keeps its value: .NET's grid raises DataError, which
            ' the binder cancels; Mono's lets the exception through, and the cells after it stayed uncleared.
            Try
                cel.Value = Nothing
            Catch ex As ArgumentException
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Unlike the repair-requisition handler, this one does not check for a DBNull id. The Opening
    ''' handler disables this item for such rows.
    ''' </summary>
    Private Sub ctx_repRo_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_repOrder_Open.Click
        If SelectedRow Is Nothing Then Exit Sub
        CDocMDI.open(Of FRM_RepairOrder)(CInt(SelectedRow(0)))
        If m_mode <> EModeListe.Standard Then Me.Close()
    End Sub

    Private Sub ctx_repRo_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_repOrder_New.Click
        CDocMDI.create(Of FRM_RepairOrder)()
        If m_mode = EModeListe.Standard Then Me.Close()
    End Sub

    Private Sub ctx_repRo_DisplayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_repOrder_DisplayAll.Click
        refreshData(True)
    End Sub

    ''' <summary>
    ''' Reads the user's category rights. For the "Category_Repair" row without CREER, the delete
    ''' items of both repair menus are hidden. Other categories change nothing.
    ''' </summary>
    Private Sub initDroits()
        For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            Dim row As DataRow = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)
            Select Case row("LIBELLE")
                Case "Category_Repair"
                    If Not DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("CREER") Then
                        ctx_repOrder_Delete.Visible = False
                        ctx_repReq_delete.Visible = False
                    End If
                Case Else
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Fetches the elements a deletion would touch and shows them in FRM_ElementsToDelete2. The
    ''' document is deleted only on OK; then refreshProcess runs for those elements and the list
    ''' reloads. The dialog is disposed either way.
    ''' </summary>
    Private Sub ctx_repReq_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_repReq_delete.Click
        DebutAttente()
        Dim p As CProcess = rs_RepairReq.getElementsToDelete(CInt(SelectedRow(0)))
        FinAttente(False)
        Dim frm As New FRM_ElementsToDelete2(p)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DebutAttente()
            ' SelectedRow is read again after the dialog, so the row current at that time is the
            ' one deleted.
            rs_RepairReq.DeleteDocument(CInt(SelectedRow(0)))
            refreshProcess(p)
            ' Unlike the other delete handlers, this goes through the display-all handler, so the
            ' filter row is also cleared before reloading.
            ctx_repReq_displayAll_Click(Nothing, Nothing)
            FinAttente(False)
        End If
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Same flow as the repair-requisition delete, but it reloads with refreshData(True) and keeps
    ''' the filter row.
    ''' </summary>
    Private Sub ctx_repOrder_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_repOrder_Delete.Click
        DebutAttente()
        Dim p As CProcess = rs_RepairCmdFour.getElementsToDelete(CInt(SelectedRow(0)))
        FinAttente(False)
        Dim frm As New FRM_ElementsToDelete2(p)

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DebutAttente()
            rs_RepairCmdFour.DeleteDocument(CInt(SelectedRow(0)))
            refreshProcess(p)
            refreshData(True)
            FinAttente(False)
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Creates a list and shows it as a child of m_MDI right away. The duplicate check in the
    ''' instance open() is not applied on this path.
    ''' </summary>
    Public Shared Sub open(ByVal type As ETypeNewList, ByVal mode As EModeListe)
        Dim frm As New FRM_DocListe(type, mode)

        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    ''' <summary>
    ''' Looks for another FRM_DocListe among the MDI children with the same mode and type, skipping
    ''' this instance. For example, a second Standard RepairOrder list finds the first one: that
    ''' list is restored and focused, this one is disposed, and the result is False. True means no
    ''' twin exists and the caller may show this form.
    ''' </summary>
    Public Function open() As Boolean
        For Each frm As Form In m_MDI.MdiChildren
            If frm Is Me Then
            ElseIf TypeOf frm Is FRM_DocListe Then
                If CType(frm, FRM_DocListe).ModeListe <> Me.ModeListe Then
                    Continue For
                End If
                If CType(frm, FRM_DocListe).TypeListe <> Me.TypeListe Then
                    Continue For
                End If

                frm.WindowState = FormWindowState.Normal
                frm.Focus()
                Me.Dispose()
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' In Selection mode the open items get the regular font style. In Standard mode the Select
    ''' items and their separators are hidden. Any other mode throws.
    ''' </summary>
    Private Sub initCtx()
        Dim fontBold As Font
        Select Case m_mode
            Case EModeListe.Selection
                fontBold = New Font(ctx_repReq_open.Font, FontStyle.Regular)
                ctx_repReq_open.Font = fontBold
                ctx_repOrder_Open.Font = fontBold
                ctx_excClient_Open.Font = fontBold
                ctx_excFour_open.Font = fontBold
                ctx_workOrder_open.Font = fontBold
            Case EModeListe.Standard
                Me.ctx_RRQ_Select.Visible = False
                Me.ctx_RRQ_Sep.Visible = False
                Me.ctx_RO_Select.Visible = False
                Me.ctx_RO_Sep.Visible = False
                Me.ctx_excClient_Select.Visible = False
                Me.ctx_excClient_Sep.Visible = False
                Me.ctx_excFour_Select.Visible = False
                Me.ctx_excFour_sep.Visible = False

                Me.ToolStripSeparator1.Visible = False
                Me.ctx_workOrder_select.Visible = False
            Case Else : Throw New Exception
        End Select
    End Sub

    Private Sub ctx_RRQ_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_RRQ_Select.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub ctx_RO_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_RO_Select.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Errors from opening are passed up to the caller, the double-click handler or the menu.
    ''' </summary>
    Private Sub ctx_excClient_Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_excClient_Open.Click
        Try
            CDocMDI.open(Of FRM_ExcClient)(CInt(SelectedRow(0)))
            If m_mode <> EModeListe.Standard Then Me.Close()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' This handler has no Handles clause and is reached only through a double-click. Errors are
    ''' rethrown here, while the menu item's handler ctx_excFour_open_Click_1 shows them in a message.
    ''' </summary>
    Private Sub ctx_excFour_Open_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            CDocMDI.open(Of FRM_ExcFour)(CInt(SelectedRow(0)))
            If m_mode <> EModeListe.Standard Then Me.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ctx_excClient_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excClient_New.Click
    End Sub

    Private Sub ctx_excClient_DisplayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excClient_DisplayAll.Click
        refreshData(True)
    End Sub

    Private Sub ctx_excFour_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excFour_Select.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub ctx_excClient_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excClient_Select.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Menu-item version of the exchange-order open. Failures appear as an error message under the
    ''' exchange-order list title instead of propagating.
    ''' </summary>
    Private Sub ctx_excFour_open_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excFour_open.Click
        Try
            CDocMDI.open(Of FRM_ExcFour)(CInt(SelectedRow(0)))
            If m_mode <> EModeListe.Standard Then Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetLocalStr("Title_List_ExchangeOrder"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ctx_excFour_displayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excFour_displayAll.Click
        refreshData(True)
    End Sub

    ''' <summary>
    ''' Same confirm-then-delete flow for exchange orders, with a reload that keeps the filter row.
    ''' </summary>
    Private Sub ctx_excFour_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excFour_delete.Click
        DebutAttente()
        Dim p As CProcess = rs_ExchangeFour.getElementsToDelete(CInt(SelectedRow(0)))
        FinAttente(False)
        Dim frm As New FRM_ElementsToDelete2(p)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DebutAttente()
            rs_ExchangeFour.DeleteDocument(CInt(SelectedRow(0)))
            refreshProcess(p)
            refreshData(True)
            FinAttente(False)
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow for client exchanges. This handler also exits when there is no current row.
    ''' </summary>
    Private Sub ctx_excClient_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excClient_Delete.Click
        If SelectedRow Is Nothing Then
            Exit Sub
        End If
        DebutAttente()
        Dim p As CProcess = rs_ExchangeClient.getElementsToDelete(CInt(SelectedRow(0)))
        FinAttente(False)
        Dim frm As New FRM_ElementsToDelete2(p)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DebutAttente()
            rs_ExchangeClient.DeleteDocument(CInt(SelectedRow(0)))
            refreshProcess(p)
            refreshData(True)
            FinAttente(False)
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Passes the process of deleted elements to FRM_ElementsToDelete2's shared refresh.
    ''' </summary>
    Private Sub refreshProcess(ByVal p As CProcess)
        FRM_ElementsToDelete2.refreshProcess(p)
    End Sub


    ''' <summary>
    ''' Creation goes through FRM_ExcClient's shared factories, one per exchange kind, flat or cost.
    ''' Standard mode closes the list.
    ''' </summary>
    Private Sub ctx_excClient_New_FLAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excClient_New_FLAT.Click
        FRM_ExcClient.CreateFlat()
        If m_mode = EModeListe.Standard Then Me.Close()
    End Sub

    Private Sub ctx_excClient_New_COST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excClient_New_COST.Click
        FRM_ExcClient.CreateCost()
        If m_mode = EModeListe.Standard Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sends the current id from column 0 to the service's close call, then reloads with the
    ''' current filters.
    ''' </summary>
    Private Sub ctx_repReq_cloture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_repReq_cloture.Click
        If SelectedRow Is Nothing Then Exit Sub
        DebutAttente()
        rs_RepairReq.ClotureDocument(CInt(SelectedRow(0)))
        refreshData(True)
        FinAttente(False)
    End Sub

    Private Sub ctx_repOrder_Cloture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_repOrder_Cloture.Click
        If SelectedRow Is Nothing Then Exit Sub
        DebutAttente()
        rs_RepairCmdFour.ClotureDocument(CInt(SelectedRow(0)))
        refreshData(True)
        FinAttente(False)
    End Sub

    Private Sub ctx_excClient_Cloturer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excClient_Cloturer.Click
        If SelectedRow Is Nothing Then Exit Sub
        DebutAttente()
        rs_ExchangeClient.ClotureDocument(CInt(SelectedRow(0)))
        refreshData(True)
        FinAttente(False)
    End Sub

    Private Sub ctx_excFour_cloture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_excFour_cloture.Click
        If SelectedRow Is Nothing Then Exit Sub
        DebutAttente()
        rs_ExchangeFour.ClotureDocument(CInt(SelectedRow(0)))
        refreshData(True)
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Formats nonzero TOTALUNITCOST values (column name matched case-insensitively) with two
    ''' decimals and the row's DEVISE cell. For example, 12.5 with DEVISE "EUR" shows "12.50 EUR".
    ''' DBNull and zero stay as they are, and any exception leaves the value unformatted.
    ''' </summary>
    Private Sub grid_liste2_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grid_liste2.CellFormatting
        If grid_liste2.Columns(e.ColumnIndex).Name.ToUpper = "TOTALUNITCOST" Then
            Try
                If e.Value IsNot DBNull.Value AndAlso Not e.Value = 0 Then
                    e.Value = CDec(e.Value).ToString("0.00")
                    e.Value &= " " & grid_liste2.Rows(e.RowIndex).Cells("DEVISE").Value
                End If

            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ctx_workOrder_select_Click(sender As System.Object, e As System.EventArgs) Handles ctx_workOrder_select.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub ctx_workOrder_DisplayAll_Click(sender As Object, e As System.EventArgs) Handles ctx_workOrder_DisplayAll.Click
        refreshData(True)
    End Sub

    Private Sub ctx_workOrder_open_Click(sender As Object, e As System.EventArgs) Handles ctx_workOrder_open.Click
        Try
            CDocMDI.open(Of Frm_WorkOrder)(CInt(SelectedRow(0)))
            If m_mode <> EModeListe.Standard Then Me.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A work order linked to an original request is not deleted. The message shows that request's
    ''' number in place of "[REQ]", and Exit Try skips the deletion. Other errors are shown in a
    ''' message box.
    ''' </summary>
    Private Sub ctx_workOrder_delete_Click(sender As Object, e As System.EventArgs) Handles ctx_workOrder_delete.Click
        Try
            Dim numdoc As String = rs_WorkOrder.getNumdocOriginalReq(CInt(SelectedRow(0)))
            If numdoc <> "" Then
                MessageBox.Show(GetLocalStr("Warning_WorkOrderUsedByReq").Replace("[REQ]", numdoc) _
                , GetLocalStr("Title_List_WorkOrder") _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Information _
                , MessageBoxDefaultButton.Button1)
                Exit Try
            End If


            rs_WorkOrder.DeleteDocument(CInt(SelectedRow(0)))
            refreshData(True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetLocalStr("Title_List_WorkOrder"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same linked-request check as the delete. When it passes, the work order is closed and the
    ''' list reloads.
    ''' </summary>
    Private Sub ctx_workOrder_close_Click(sender As Object, e As System.EventArgs) Handles ctx_workOrder_close.Click

        Try
            Dim numdoc As String = rs_WorkOrder.getNumdocOriginalReq(CInt(SelectedRow(0)))
            If numdoc <> "" Then
                MessageBox.Show(GetLocalStr("Warning_WorkOrderUsedByReq").Replace("[REQ]", numdoc) _
                , GetLocalStr("Title_List_WorkOrder") _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Information _
                , MessageBoxDefaultButton.Button1)
                Exit Try
            End If
            rs_WorkOrder.ClotureDocument(CInt(SelectedRow(0)))
            refreshData(True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetLocalStr("Title_List_WorkOrder"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables Close, Delete and Open for the current row before the menu appears. A
    ''' DBNull id or an id of 0 or less disables them. With no current row the previous state stays.
    ''' </summary>
    Private Sub ctx_repOrder_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctx_repOrder.Opening
        If SelectedRow Is Nothing Then Exit Sub

        If TypeOf SelectedRow(0) Is DBNull OrElse SelectedRow(0) <= 0 Then
            ctx_repOrder_Cloture.Enabled = False
            ctx_repOrder_Delete.Enabled = False
            ctx_repOrder_Open.Enabled = False
        Else
            ctx_repOrder_Cloture.Enabled = True
            ctx_repOrder_Delete.Enabled = True
            ctx_repOrder_Open.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the repair-requisition menu.
    ''' </summary>
    Private Sub ctx_repReq_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctx_repReq.Opening
        If SelectedRow Is Nothing Then Exit Sub
        If TypeOf SelectedRow(0) Is DBNull OrElse SelectedRow(0) <= 0 Then
            ctx_repReq_cloture.Enabled = False
            ctx_repReq_delete.Enabled = False
            ctx_repReq_open.Enabled = False
        Else
            ctx_repReq_cloture.Enabled = True
            ctx_repReq_delete.Enabled = True
            ctx_repReq_open.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the client-exchange menu.
    ''' </summary>
    Private Sub ctx_excClient_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctx_excClient.Opening
        If SelectedRow Is Nothing Then Exit Sub
        If TypeOf SelectedRow(0) Is DBNull OrElse SelectedRow(0) <= 0 Then
            ctx_excClient_Cloturer.Enabled = False
            ctx_excClient_Delete.Enabled = False
            ctx_excClient_Open.Enabled = False
        Else
            ctx_excClient_Cloturer.Enabled = True
            ctx_excClient_Delete.Enabled = True
            ctx_excClient_Open.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the exchange-order menu.
    ''' </summary>
    Private Sub ctx_excFour_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctx_excFour.Opening
        If SelectedRow Is Nothing Then Exit Sub
        If TypeOf SelectedRow(0) Is DBNull OrElse SelectedRow(0) <= 0 Then
            ctx_excFour_cloture.Enabled = False
            ctx_excFour_delete.Enabled = False
            ctx_excFour_open.Enabled = False
        Else
            ctx_excFour_cloture.Enabled = True
            ctx_excFour_delete.Enabled = True
            ctx_excFour_open.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the work-order menu.
    ''' </summary>
    Private Sub ctx_workOrder_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctx_workOrder.Opening
        If SelectedRow Is Nothing Then Exit Sub
        If TypeOf SelectedRow(0) Is DBNull OrElse SelectedRow(0) <= 0 Then
            ctx_workOrder_close.Enabled = False
            ctx_workOrder_delete.Enabled = False
            ctx_workOrder_open.Enabled = False
        Else
            ctx_workOrder_close.Enabled = True
            ctx_workOrder_delete.Enabled = True
            ctx_workOrder_open.Enabled = True
        End If
    End Sub
End Class
