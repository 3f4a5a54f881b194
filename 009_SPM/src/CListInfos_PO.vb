''' <summary>
''' Purchase order list (grid 2109), restricted by its kind: the orders still open to new lines of
''' one vendor (POAttente), or the orders waiting for their goods (POAttenteDeReception). Its
''' filter is a document number shown in the numdoc column of the filter row.
''' </summary>
Public Class CListInfos_PO
    Inherits CListInfos(Of TalvoVia.dts_listeCmdFour, TalvoVia.dts_listeCmdFour.TBL_VLIST_CMDFOURRow)

    Public Enum ETypeListePO
        POAttente
        POAttenteDeReception
    End Enum

    ''' <summary>
    ''' The document number filter; Nothing until Filter sets it, since the constructor only builds
    ''' the query fragment.
    ''' </summary>
    Private m_numdoc As String
    ''' <summary>
    ''' Starts as "", so a list kind that matches no case sends getListe no extra condition.
    ''' </summary>
    Private m_manualFilter As String = ""

    ''' <summary>
    ''' Builds the fragment that getListe appends to its query, so it starts with "and".
    ''' </summary>
    Public Sub New(ByVal typeliste As ETypeListePO, Optional ByVal idFour As Integer = 0)
        ' The fragment joins the integer values of the status constants with the vendor id. For
        ' example, POAttente with idFour 12 ends in "and idfour = 12 ". Leaving idFour at its
        ' default of 0 gives "idfour = 0". POAttenteDeReception ignores idFour.
        Select Case typeliste
            Case ETypeListePO.POAttente
                m_manualFilter = "and idstatut in (" & CInt(TalvoVia.Constantes.Statut.PO.EnCours) & ", " & CInt(TalvoVia.Constantes.Statut.PO.EnAttenteDeValidation) & ") and idfour = " & idFour & " "
            Case ETypeListePO.POAttenteDeReception
                m_manualFilter = "and idstatut in (" & CInt(TalvoVia.Constantes.Statut.PO.EnAttenteReception) & ", " & CInt(TalvoVia.Constantes.Statut.PO.EnCoursReception) & ") "
        End Select
    End Sub

    Public Overrides Property Filter() As String
        Get
            Return m_numdoc
        End Get
        Set(ByVal value As String)
            m_numdoc = value
        End Set
    End Property

    Public Overrides ReadOnly Property HasFilter() As Boolean
        Get
            ' Nothing and "" both count as no filter, because VB compares Nothing as an empty
            ' string.
            Return m_numdoc <> ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "BD_PO"
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2109
        End Get
    End Property

    Protected Overrides Sub onDoubleClickNormal()
        Me.ctx_Open(Nothing, Nothing)
    End Sub

    Protected Overrides Sub onInitContextMenu()
        ' This menu has no New entry, only Open, Display all and the Excel export.
        m_ctx.Items.Add(getContextOpen(AddressOf Me.ctx_Open))
        m_ctx.Items.Add(getContextDisplayAll)
        m_ctx.Items.Add(New ToolStripSeparator)
        m_ctx.Items.Add(getContextExel)
    End Sub

    Private Sub ctx_Open(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Nothing happens without a selected row or with a null order id; otherwise the MDI form
        ' opens that purchase order in modification mode.
        If m_liste.SelectedRow Is Nothing OrElse getSelectedRow.IsIDCMDFOURNull Then Exit Sub
        m_MDI.openDoc(TalvoVia.TypeDocument.PurchaseOrder, getSelectedRow.IDCMDFOUR, SPM_Core.Module1.ModeOuverture.Modification)
    End Sub

    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
        ' m_manualFilter is the only thing here that keeps the list to the kind chosen in the
        ' constructor.
        Return SPM_Core.Module1.rs_PO.getListe(modeLoading, datasetFiltre, m_manualFilter)
    End Function

    Public Overrides Sub UpdateFilterRow()
        ' Row 0 is the filter row; its numdoc cell shows the current document number.
        m_liste.grid.Rows(0).Cells.Item("numdoc").Value = m_numdoc
    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        Return New CStatutManager_PO
    End Function
End Class

''' <summary>
''' Status manager that getNewStatutManager hands out for this list; the only member shown overrides
''' TypeDoc to "PO".
''' </summary>
Public Class CStatutManager_PO
    Inherits CStatutManager
    Protected Overrides ReadOnly Property TypeDoc() As String
        Get
            Return "PO"
        End Get
    End Property
End Class
