''' <summary>
''' Lists vendor credit notes, using the typed dts_listeCNF dataset loaded through
''' rs_VendorInvoice.getListeCNF. The filter is a document number written into the numdoc cell of
''' the filter row. The context menu offers open, new, delete, display all, approve and Excel
''' export, but no print item. Each time the menu opens, Approve is enabled only when the row's
''' IDSTATUT is EnAttenteDeValidation. Every row action first checks isSelectedRowOK.
''' </summary>
Public Class CListInfos_CNF
    Inherits CListInfos(Of TalvoVia.dts_listeCNF, TalvoVia.dts_listeCNF.TBL_VLIST_CNFRow)
    ''' <summary>
    ''' Document-number filter; Nothing or "" both mean no filter, because VB treats them as equal
    ''' in the comparison below.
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

    Public Overrides ReadOnly Property HasFilter() As Boolean
        Get
            Return m_numdoc <> ""
        End Get
    End Property

    Public Overrides Sub UpdateFilterRow()
        ' ApplyFilter calls this before reloading, so the filter row carries the number into the
        ' reload.
        m_liste.grid.Rows(0).Cells.Item("numdoc").Value = m_numdoc
    End Sub

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "BD_VendorCreditNote"
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2127
        End Get
    End Property

    ''' <summary>
    ''' Outside picker mode a double-click acts like the Open item.
    ''' </summary>
    Protected Overrides Sub onDoubleClickNormal()
        Me.ctx_Open(Nothing, Nothing)
    End Sub

    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
        ' The filter travels in datasetFiltre; the last argument is an empty string.
        Return SPM_Core.Module1.rs_VendorInvoice.getListeCNF(modeLoading, datasetFiltre, "")
    End Function

    ''' <summary>
    ''' These items follow the base Select item and separator that were added first.
    ''' </summary>
    Protected Overrides Sub onInitContextMenu()
        m_ctx.Items.Add(getContextOpen(AddressOf Me.ctx_Open))  ' permet de modifer les éléments de la liste
        m_ctx.Items.Add(getContextNew(AddressOf Me.ctx_New))
        m_ctx.Items.Add(getContextDelete(AddressOf Me.ctx_Delete))
        m_ctx.Items.Add(getContextDisplayAll)
        m_ctxApprove = New ToolStripMenuItem(GetLocalStr("ctx_Approve"), Nothing, AddressOf Me.ctx_Approve)
        m_ctx.Items.Add(m_ctxApprove)
        m_ctx.Items.Add(New ToolStripSeparator)
        m_ctx.Items.Add(getContextExel)

        AddHandler m_ctx.Opening, AddressOf ctxOpening
    End Sub

    Private Sub ctx_Open(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Me.isSelectedRowOK Then
            Exit Sub
        End If

        ' Opens the vendor credit note in Modification mode through the MDI parent.
        m_MDI.openDoc(TalvoVia.TypeDocument.CreditNoteVendor, getSelectedRow.IDFACTURE, SPM_Core.Module1.ModeOuverture.Modification)
    End Sub

    Private Sub ctx_New(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FRM_VendorInvoice(True)
        frm.MdiParent = m_MDI
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        ' The creation form is shown only if open() returns True.
        If frm.open = True Then frm.Show()
    End Sub


    ''' <summary>
    ''' Re-evaluated at each opening. With no valid row, Approve keeps its previous enabled state.
    ''' </summary>
    Private Sub ctxOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If Not isSelectedRowOK() Then Exit Sub

        If getSelectedRow.IDSTATUT = TalvoVia.Statut.Facture.EnAttenteDeValidation Then
            m_ctxApprove.Enabled = True
        Else
            m_ctxApprove.Enabled = False
        End If
    End Sub

    Private m_ctxApprove As ToolStripMenuItem
    ''' <summary>
    ''' The localized STATUT text is compared again before calling the service. On success only the
    ''' displayed STATUT changes, and no reload follows.
    ''' </summary>
    Private Sub ctx_Approve(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub
        Dim da As TalvoVia.dts_listeCNF.TBL_VLIST_CNFRow = getSelectedRow()
        Dim id As Integer = da.IDFACTURE
        Dim status As String = da.STATUT

        If status = GetLocalStr("Status_WaitingValidation") Then
            Dim res As Boolean = webCustomerInvoice.approveInvoice(id, User.Nom & " " & User.Prenom, User.IDUser)
            If res Then da.STATUT = GetLocalStr("Status_Validated")
        Else
            Windows.Forms.MessageBox.Show(GetLocalStr("INVOICE_CANTAPPROVE"))
        End If
    End Sub

    ''' <summary>
    ''' Rejects the case with no selected row and rows whose IDFACTURE is null.
    ''' </summary>
    Public Function isSelectedRowOK() As Boolean
        If m_liste.SelectedRow Is Nothing Then
            Return False
        End If

        If getSelectedRow.IsIDFACTURENull Then
            Return False
        End If
        Return True
    End Function

    Private Sub ctx_Delete(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub


        Dim da As TalvoVia.dts_listeCNF.TBL_VLIST_CNFRow = getSelectedRow()
        Dim msg As String
        ' Several selected rows give the generic question; a single row gives a question that
        ' names its NUMDOC. No is the default answer.
        If m_liste.SelectedRows.Count > 1 Then
            msg = ressource.GetString("Question_DeleteSelectedItems")
        Else
            msg = ressource.GetString("Question_DeleteCN") & " " & da.NUMDOC & " ?"
        End If
        If MessageBox.Show(msg, ressource.GetString("BD_VendorCreditNote"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Dim list As New List(Of Integer)
            ' Deletes all selected rows in one service call, collecting each IDFACTURE.
            For Each row As TalvoVia.dts_listeCNF.TBL_VLIST_CNFRow In m_liste.SelectedRows
                list.Add(row.IDFACTURE)
            Next
            Try
                Dim ret As Integer = webVendorInvoice.del(list.ToArray)
                ' A negative return code is shown in a warning dialog instead of being treated as
                ' success.
                If ret < 0 Then
                    Dim frm As New FRM_InfoErreur(ressource.GetString("BD_VendorCreditNote"), ressource.GetString("Error_InvoiceUsedBy"), ret, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.FactureUsed, True)
                    frm.ShowDialog()
                    frm.Dispose()
                End If
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim frmError As New FRM_Erreur(ressource.GetString("Error_DeletingCN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CustomerInvoice"), FRM_Erreur.MessageErreurIcone.Error)
                frmError.ShowDialog()
            End Try
            ' Reloads after any confirmed delete attempt, including one that raised a SOAP error.
            m_liste.RefreshData(PeldeRex.eModeLoading.newList)
        End If
    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        Return New CStatutManager_FAC
    End Function
End Class
