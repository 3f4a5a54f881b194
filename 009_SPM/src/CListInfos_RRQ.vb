' Supplies the repair-request variant of the generic document list. It loads rows through
' rs_RepairReq.getListe and builds a context menu with open, new, delete, close-as-unsettled and
' display-all items. Row actions check isSelectedRowOK, read IDCMDCLIENT from the selected row,
' call rs_RepairReq or CDocMDI, and reload the list with a filtered load after closing or
' deleting. A document-number constructor fills the grid's filter row, while the list-type
' constructor can set a fixed status condition that me_refresh passes to getListe.
Option Strict On
Imports TalvoVia
''' <summary>
''' Implémentation de la liste des différents états du document : CListInfos pour les documents de type repair request
'''  </summary>
Public Class CListInfos_RRQ
    Inherits Global.SPM.CListInfos(Of DTS_rep_ListeRepairReq, DTS_rep_ListeRepairReq.TBL_REP_CMDCLIENTRow)
    ''' <summary>
    ''' Document number written into the filter row; Nothing unless given to the constructor or set
    ''' through Filter.
    ''' </summary>
    Private m_numdoc As String
    ''' <summary>
    ''' Extra condition handed to getListe; only the FromRF list type assigns it, otherwise it stays
    ''' Nothing.
    ''' </summary>
    Private m_manualFilter As String
    ''' <summary>
    ''' Replaced in onInitContextMenu by the delete item built by the base class.
    ''' </summary>
    Private m_ctxDelete As New System.Windows.Forms.ToolStripMenuItem
    Private m_ctxClose As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Chooses the extra status condition in the list-type constructor; only FromRF sets one.
    ''' </summary>
    Public Enum eTypeListeRRQ
        FromRF
        FromDN
    End Enum
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal numdoc As String)
        MyBase.New()
        Me.m_numdoc = numdoc
    End Sub

    Public Sub New(ByVal typeliste As eTypeListeRRQ)
        MyBase.New()
        If typeliste = eTypeListeRRQ.FromRF Then
            ' Yields the text "and (idstatut = 70 or idstatut = 71)", which is passed to getListe
            ' on every refresh.
            m_manualFilter = "and (idstatut = " & 70 & " or idstatut = " & 71 & ")"
        ElseIf typeliste = eTypeListeRRQ.FromDN Then
        End If
    End Sub

    Public Overrides Property Filter() As String
        Get
            Return Me.m_numdoc
        End Get
        Set(ByVal value As String)
            Me.m_numdoc = value
        End Set
    End Property

    Public Overrides ReadOnly Property HasFilter() As Boolean
        Get
            ' VB treats Nothing as equal to "", so no document number means no filter.
            Return Me.m_numdoc <> ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "Title_List_RepairReq"
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpread As Integer
        Get
            Return 2015
        End Get
    End Property

    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
        ' m_manualFilter may be Nothing here; it is passed unchanged.
        Return SPM_Core.Module1.rs_RepairReq.getListe(modeLoading, datasetFiltre, m_manualFilter)
    End Function

    ''' <summary>
    ''' Met à jour la ligne de filtre de la liste
    ''' </summary>
    Public Overrides Sub UpdateFilterRow()
        ' Row 0 of the grid is the filter row; its numdoc cell shows the current filter.
        Me.Liste.grid.Rows(0).Cells("numdoc").Value = Me.m_numdoc
    End Sub

    Protected Overrides Sub onDoubleClickNormal()
        ctx_Open(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Initialise le menu pour cette liste
    ''' </summary>
    Protected Overrides Sub onInitContextMenu()
        MyBase.m_ctx.Items.Add(MyBase.getContextOpen(AddressOf ctx_Open))
        MyBase.m_ctx.Items.Add(MyBase.getContextNew(AddressOf ctx_New))
        m_ctxDelete = MyBase.getContextDelete(AddressOf ctx_Delete)
        MyBase.m_ctx.Items.Add(m_ctxDelete)
        ' Uses a fixed English caption and the red flag icon instead of a base-class factory.
        m_ctxClose = New System.Windows.Forms.ToolStripMenuItem("Close as unsettled", My.Resources.flag_red, AddressOf ctx_Close)

        MyBase.m_ctx.Items.Add(m_ctxClose)
        MyBase.m_ctx.Items.Add(MyBase.getContextDisplayAll())
    End Sub

    ''' <summary>
    ''' Cloture le document
    ''' </summary>
    Private Sub ctx_Close(ByVal sender As Object, ByVal e As System.EventArgs)
        If isSelectedRowOK() = False Then Exit Sub
        Module1.DebutAttente()
        ' Closes the request with no confirmation, then reloads the list with the current filter.
        SPM_Core.Module1.rs_RepairReq.ClotureDocument(getSelectedRow.IDCMDCLIENT)
        MyBase.m_liste.RefreshData(PeldeRex.eModeLoading.Filtre)
        Module1.FinAttente(False)
    End Sub

    Private Sub ctx_Delete(ByVal sender As Object, ByVal e As System.EventArgs)

        If isSelectedRowOK() = False Then Exit Sub
        Module1.DebutAttente()
        ' Loads the elements affected by the deletion so the user can review them; the waiting
        ' calls wrap only the service work, not the dialog.
        Dim Procc As TalvoVia.CProcess = SPM_Core.Module1.rs_RepairReq.getElementsToDelete(getSelectedRow.IDCMDCLIENT)
        Module1.FinAttente(False)
        Dim frm As New FRM_ElementsToDelete2(Procc)
        ' The request is deleted only when the user confirms with OK; the dialog is disposed in
        ' both cases.
        If frm.ShowDialog = DialogResult.OK Then
            Module1.DebutAttente()
            SPM_Core.Module1.rs_RepairReq.DeleteDocument(getSelectedRow.IDCMDCLIENT)
            MyBase.m_liste.RefreshData(PeldeRex.eModeLoading.Filtre)
            Module1.FinAttente(False)
        End If
        frm.Dispose()
    End Sub

    Private Sub ctx_New(ByVal sender As Object, ByVal e As System.EventArgs)
        CDocMDI.create(Of FRM_RepairReq)()
    End Sub

    Public Function isSelectedRowOK() As Boolean
        If MyBase.m_liste.SelectedRow Is Nothing Then Return False
        ' A null IDCMDCLIENT would make the typed getter throw, so such rows are rejected before
        ' any action reads the ID.
        If DirectCast(MyBase.m_liste.SelectedRow, DTS_rep_ListeRepairReq.TBL_REP_CMDCLIENTRow).IsIDCMDCLIENTNull = True Then Return False
        Return True
    End Function

    Private Sub ctx_Open(ByVal sender As Object, ByVal e As System.EventArgs)
        If isSelectedRowOK() = False Then Exit Sub
        CDocMDI.open(Of FRM_RepairReq)(getSelectedRow.IDCMDCLIENT)
    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        Return New CStatutManager_RRQ
    End Function
End Class
