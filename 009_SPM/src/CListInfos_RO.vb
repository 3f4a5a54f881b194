' Supplies the repair-order variant of the generic document list. It loads rows through
' rs_RepairCmdFour.getListe and builds a context menu with open, new, delete, close-as-unsettled
' and display-all items. Row actions check isSelectedRowOK, take IDCMDFOUR from the selected row,
' call the core service, then reload the list with a filtered load. The constructor chosen decides
' the filtering: a document number feeds the grid's filter row, while the list-type constructor
' can set a fixed status fragment that me_refresh passes to getListe.
Option Strict On
Imports TalvoVia

''' <summary>
''' Implémentation de la liste des différents états du document : CListInfos pour les documents de type repair order
'''  </summary>
Public Class CListInfos_RO
    Inherits Global.SPM.CListInfos(Of DTS_rep_ListeRepairOrder, DTS_rep_ListeRepairOrder.TBL_REP_CMDFOURRow)
    ''' <summary>
    ''' Document number shown in the filter row; Nothing unless set through the constructor or
    ''' Filter.
    ''' </summary>
    Private m_numdoc As String
    ''' <summary>
    ''' Extra condition text handed to getListe; it stays Nothing unless the FromRF constructor sets
    ''' it.
    ''' </summary>
    Private m_manualFilter As String
    ''' <summary>
    ''' The item created here is replaced by the base-built delete item in onInitContextMenu.
    ''' </summary>
    Private m_ctxDelete As New System.Windows.Forms.ToolStripMenuItem
    Private m_ctxClose As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Selects the extra status condition in the list-type constructor; only FromRF sets one.
    ''' </summary>
    Public Enum eTypeListeRO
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

    Public Overrides ReadOnly Property IDSpread As Integer
        Get
            Return 2021
        End Get
    End Property

    Public Sub New(ByVal typeliste As eTypeListeRO)
        MyBase.New()
        If typeliste = eTypeListeRO.FromRF Then
            ' Builds the text "and (idstatut = 70 or idstatut = 71)", which me_refresh passes to
            ' getListe as an extra condition.
            m_manualFilter = "and (idstatut = " & 70 & " or idstatut = " & 71 & ")"
        ElseIf typeliste = eTypeListeRO.FromDN Then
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
            ' Nothing compares equal to "" in VB, so a list built without a document number
            ' reports no filter.
            Return Me.m_numdoc <> ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "Title_List_RepairOrder"
        End Get
    End Property

    ''' <summary>
    ''' Met à jour la ligne de filtre de la liste
    ''' </summary>
    Public Overrides Sub UpdateFilterRow()
        ' Row 0 is the filter row; its numdoc cell receives the current document number.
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
        ' Built directly with a fixed English caption and the red flag icon, unlike the items
        ' obtained from the base class.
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
        ' Closes the selected document without asking for confirmation, then reloads the list.
        SPM_Core.Module1.rs_RepairCmdFour.ClotureDocument(getSelectedRow.IDCMDFOUR)
        MyBase.m_liste.RefreshData(PeldeRex.eModeLoading.Filtre)
        Module1.FinAttente(False)
    End Sub

    Private Sub ctx_Delete(ByVal sender As Object, ByVal e As System.EventArgs)

        If isSelectedRowOK() = False Then Exit Sub
        Module1.DebutAttente()
        ' Fetches the elements affected by the deletion first. DebutAttente and FinAttente bracket
        ' only the service calls, so they are not active while the dialog is open.
        Dim Procc As TalvoVia.CProcess = SPM_Core.Module1.rs_RepairCmdFour.getElementsToDelete(getSelectedRow.IDCMDFOUR)
        Module1.FinAttente(False)
        Dim frm As New FRM_ElementsToDelete2(Procc)
        ' Deletion happens only on OK; the form is disposed on both paths.
        If frm.ShowDialog() = DialogResult.OK Then
            Module1.DebutAttente()
            SPM_Core.Module1.rs_RepairCmdFour.DeleteDocument(getSelectedRow.IDCMDFOUR)
            MyBase.m_liste.RefreshData(PeldeRex.eModeLoading.Filtre)
            Module1.FinAttente(False)
        End If
        frm.Dispose()
    End Sub

    Private Sub ctx_New(ByVal sender As Object, ByVal e As System.EventArgs)
        CDocMDI.create(Of FRM_RepairOrder)()
    End Sub

    Public Function isSelectedRowOK() As Boolean
        If MyBase.m_liste.SelectedRow Is Nothing Then Return False
        ' The typed IDCMDFOUR getter throws on a null column, so the guard rejects such rows
        ' before any action reads the ID.
        If DirectCast(MyBase.m_liste.SelectedRow, DTS_rep_ListeRepairOrder.TBL_REP_CMDFOURRow).IsIDCMDFOURNull = True Then Return False
        Return True
    End Function

    Private Sub ctx_Open(ByVal sender As Object, ByVal e As System.EventArgs)
        If isSelectedRowOK() = False Then Exit Sub
        CDocMDI.open(Of FRM_RepairOrder)(getSelectedRow.IDCMDFOUR)
    End Sub

    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
        ' Passes m_manualFilter as is, which is Nothing for every constructor except the FromRF
        ' list type.
        Return SPM_Core.Module1.rs_RepairCmdFour.getListe(modeLoading, datasetFiltre, m_manualFilter)
    End Function

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        Return New CStatutManager_RO
    End Function

End Class
