' Supplies the work-order variant of the generic document list, loading rows through
' rs_WorkOrder.getListe with an empty extra condition. Its context menu has open, delete,
' close-as-unsettled and display-all items but no new item. Row actions check isSelectedRowOK,
' read IDWO from the selected row, call rs_WorkOrder or CDocMDI, and reload the list with a
' filtered load after closing or deleting.
Option Strict On
Imports TalvoVia

''' <summary>
''' Implémentation de la liste des Work Order : CListInfos pour les documents de type WO
'''  </summary>
Public Class CListInfos_WO
    Inherits Global.SPM.CListInfos(Of DTS_KIT_LISTEWORKORDER, DTS_KIT_LISTEWORKORDER.TBL_VKIT_LISTEWORow)
    ''' <summary>
    ''' Document number shown in the filter row; Nothing when the parameterless constructor is used.
    ''' </summary>
    Private m_numdoc As String
    ''' <summary>
    ''' Overwritten in onInitContextMenu by the delete item the base class builds.
    ''' </summary>
    Private m_ctxDelete As New System.Windows.Forms.ToolStripMenuItem
    Private m_ctxClose As System.Windows.Forms.ToolStripMenuItem
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal numdoc As String)
        MyBase.New()
        Me.m_numdoc = numdoc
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
            ' Nothing compares equal to "" in VB, so an unset document number means no filter.
            Return Me.m_numdoc <> ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "Title_List_WorkOrder"
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpread As Integer
        Get
            Return 2075
        End Get
    End Property

    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
        ' An empty string is passed instead of a status condition, so this list gets no extra
        ' condition from this class.
        Return SPM_Core.Module1.rs_WorkOrder.getListe(modeLoading, datasetFiltre, "")
    End Function

    ''' <summary>
    ''' Met à jour la ligne de filtre de la liste
    ''' </summary>
    Public Overrides Sub UpdateFilterRow()
        ' Row 0 is the filter row; writing m_numdoc there shows the active document-number filter.
        Me.Liste.grid.Rows(0).Cells("numdoc").Value = Me.m_numdoc
    End Sub

    Protected Overrides Sub onDoubleClickNormal()
        ctx_Open(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Initialise le menu pour cette liste
    ''' </summary>
    Protected Overrides Sub onInitContextMenu()
        ' Unlike the other document lists, no new-document item is added here.
        MyBase.m_ctx.Items.Add(MyBase.getContextOpen(AddressOf ctx_Open))

        m_ctxDelete = MyBase.getContextDelete(AddressOf ctx_Delete)
        MyBase.m_ctx.Items.Add(m_ctxDelete)
        ' Created directly with a fixed English caption and the red flag icon.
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
        ' Closes the work order without a confirmation prompt, then reloads so the list reflects
        ' the change.
        SPM_Core.Module1.rs_WorkOrder.ClotureDocument(getSelectedRow.IDWO)
        MyBase.m_liste.RefreshData(PeldeRex.eModeLoading.Filtre)
        Module1.FinAttente(False)
    End Sub

    Private Sub ctx_Delete(ByVal sender As Object, ByVal e As System.EventArgs)

        If isSelectedRowOK() = False Then Exit Sub
        Module1.DebutAttente()
        ' The elements affected by the deletion are fetched first so the dialog can list them; the
        ' waiting calls surround only the service work.
        Dim Procc As TalvoVia.CProcess = SPM_Core.Module1.rs_WorkOrder.getElementsToDelete(getSelectedRow.IDWO)
        Module1.FinAttente(False)
        ' Using disposes the dialog whether or not the deletion goes ahead.
        Using frm As New FRM_ElementsToDelete2(Procc)
        If frm.ShowDialog() = DialogResult.OK Then
            Module1.DebutAttente()
            SPM_Core.Module1.rs_WorkOrder.DeleteDocument(getSelectedRow.IDWO)
            MyBase.m_liste.RefreshData(PeldeRex.eModeLoading.Filtre)
            Module1.FinAttente(False)
        End If
        End Using
    End Sub


    Public Function isSelectedRowOK() As Boolean
        If MyBase.m_liste.SelectedRow Is Nothing Then Return False
        ' The typed IDWO getter throws on a null column, so rows with a null IDWO are rejected
        ' before any action reads it.
        If DirectCast(MyBase.m_liste.SelectedRow, DTS_KIT_LISTEWORKORDER.TBL_VKIT_LISTEWORow).IsIDWONull = True Then Return False
        Return True
    End Function

    Private Sub ctx_Open(ByVal sender As Object, ByVal e As System.EventArgs)
        If isSelectedRowOK() = False Then Exit Sub
        ' Opens the work order through the generic MDI helper, keyed by IDWO.
        CDocMDI.open(Of Frm_WorkOrder)(getSelectedRow.IDWO)
    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        Return New CStatutManager_WO
    End Function
End Class
