''' <summary>
''' Customer invoice list of the new invoice screen (FRM_CustomerInvoiceNew): the invoices of grid
''' 2114, opened and created in that screen. Its filter is a document number shown in the numdoc
''' column of the filter row.
''' </summary>
Public Class CListInfos_FactureClientNew
    Inherits CListInfos(Of TalvoVia.dts_listeFactureClient, TalvoVia.dts_listeFactureClient.TBL_VLISTE_FACTURECLIENTRow)
    ''' <summary>
    ''' The document number used as this list's filter; it stays Nothing until the second
    ''' constructor or Filter sets it.
    ''' </summary>
    Private m_numdoc As String

    Public Sub New()

    End Sub

    Public Sub New(ByVal numdoc As String)
        m_numdoc = numdoc
    End Sub

    Public Overrides Property Filter() As String
        Get
            Return m_numdoc
        End Get
        Set(ByVal value As String)
            m_numdoc = value
        End Set
    End Property

    ''' <summary>
    ''' VB string comparison treats Nothing as "", so both an unset and an empty number mean no
    ''' filter.
    ''' </summary>
    Public Overrides ReadOnly Property HasFilter() As Boolean
        Get
            Return m_numdoc <> ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "BD_CustomerInvoice"
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return TalvoVia.CGridDescriptor_MISC.GRID_LIST_FACTURES
        End Get
    End Property

    ''' <summary>
    ''' A double-click does the same as the Open menu entry.
    ''' </summary>
    Protected Overrides Sub onDoubleClickNormal()
        Me.ctx_Open(Nothing, Nothing)
    End Sub

    Protected Overrides Sub onInitContextMenu()
        m_ctx.Items.Add(getContextOpen(AddressOf Me.ctx_Open))
        m_ctx.Items.Add(getContextNew(AddressOf Me.ctx_New))
        m_ctx.Items.Add(getContextDisplayAll)
        m_ctx.Items.Add(New ToolStripSeparator)
        m_ctx.Items.Add(getContextExel)
    End Sub

    ''' <summary>
    ''' Opening the screen without an id starts a new invoice.
    ''' </summary>
    Private Sub ctx_New(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FRM_CustomerInvoiceNew()
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    Private Sub ctx_Open(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Nothing opens without a selected row or when that row's invoice id is null; otherwise
        ' the screen opens on that invoice as a child of the MDI form.
        If m_liste.SelectedRow Is Nothing OrElse getSelectedRow.IsIDFACTURENull Then Exit Sub
        Dim frm As New FRM_CustomerInvoiceNew(getSelectedRow.IDFACTURE)
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    ''' <summary>
    ''' Passes "" as the extra query fragment, so getListe adds no restriction beyond the filter
    ''' dataset and loading mode.
    ''' </summary>
    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
        Return SPM_Core.Module1.rs_CustomerInvoice.getListe(modeLoading, datasetFiltre, "")
    End Function

    Public Overrides Sub UpdateFilterRow()
        ' Row 0 of the grid is the filter row; writing m_numdoc into its numdoc cell shows the
        ' current filter there.
        m_liste.grid.Rows(0).Cells.Item("numdoc").Value = m_numdoc
    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        Return New CStatutManager_FAC
    End Function
End Class
