''' <summary>
''' Lists customer credit notes, using the typed dts_listeCNC dataset loaded through
''' rs_CustomerInvoice.getListeCNC. The filter is a document number, written into the numdoc cell of
''' the grid's filter row. The context menu offers open, new, delete, display all, print, approve
''' and Excel export. Each time the menu opens, Approve is enabled only for a row whose IDSTATUT is
''' EnAttenteDeValidation. The row actions first check isSelectedRowOK and then work on the selected
''' credit note or notes through webCustomerInvoice.
''' </summary>
Public Class CListInfos_CNC
    Inherits CListInfos(Of TalvoVia.dts_listeCNC, TalvoVia.dts_listeCNC.TBL_VLIST_CNCRow)
    ''' <summary>
    ''' Document-number filter; no filter when it is empty or Nothing.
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
            ' In VB, Nothing compares equal to "", so both an unset and an empty filter give
            ' False.
            Return m_numdoc <> ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "BD_CustomerCreditNote"
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2116
        End Get
    End Property

    ''' <summary>
    ''' Outside picker mode a double-click opens the credit note, the same as the Open item.
    ''' </summary>
    Protected Overrides Sub onDoubleClickNormal()
        Me.ctx_Open(Nothing, Nothing)
    End Sub

    Protected Overrides Sub onInitContextMenu()
        ' Appended after the base Select item and separator.
        m_ctx.Items.Add(getContextOpen(AddressOf Me.ctx_Open))
        m_ctx.Items.Add(getContextNew(AddressOf Me.ctx_New))
        m_ctx.Items.Add(getContextDelete(AddressOf Me.ctx_Delete))
        m_ctx.Items.Add(getContextDisplayAll)
        m_ctx.Items.Add(getContextPrint(AddressOf Me.ctx_Print))

        m_ctxApprove = New ToolStripMenuItem(GetLocalStr("ctx_Approve"), Nothing, AddressOf Me.ctx_Approve)
        m_ctx.Items.Add(m_ctxApprove)

        m_ctx.Items.Add(New ToolStripSeparator)
        m_ctx.Items.Add(getContextExel)
        ' The handler runs on every menu opening, so Approve reflects the row selected at that
        ' moment.
        AddHandler m_ctx.Opening, AddressOf ctxOpening
    End Sub

    Private Sub ctx_New(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frm_customerInvoice(True)
        frm.MdiParent = m_MDI
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        ' The form is shown only when open() returns True.
        If frm.open = True Then frm.Show()

    End Sub

    Private Sub ctxOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' With no valid row, Approve keeps whatever state the previous opening gave it.
        If Not isSelectedRowOK() Then Exit Sub

        If getSelectedRow.IDSTATUT = TalvoVia.Statut.Facture.EnAttenteDeValidation Then
            m_ctxApprove.Enabled = True
        Else
            m_ctxApprove.Enabled = False
        End If
    End Sub

    Private m_ctxApprove As ToolStripMenuItem
    ''' <summary>
    ''' Checks the status again using the localized STATUT text, while the menu check uses IDSTATUT.
    ''' On success only the displayed STATUT of the row is changed; the list is not reloaded.
    ''' </summary>
    Private Sub ctx_Approve(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub
        Dim da As TalvoVia.dts_listeCNC.TBL_VLIST_CNCRow = getSelectedRow()
        Dim id As Integer = da.IDFACTURE
        Dim status As String = da.STATUT

        If status = GetLocalStr("Status_WaitingValidation") Then
            ' The approver is sent as "Nom Prenom" along with the user id.
            Dim res As Boolean = webCustomerInvoice.approveInvoice(id, User.Nom & " " & User.Prenom, User.IDUser)
            If res Then da.STATUT = GetLocalStr("Status_Validated")
        Else
            Windows.Forms.MessageBox.Show(GetLocalStr("INVOICE_CANTAPPROVE"))
        End If
    End Sub

    Private Sub ctx_Open(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then
            Exit Sub
        End If

        m_MDI.openDoc(TalvoVia.TypeDocument.CreditNoteClient, getSelectedRow.IDFACTURE, SPM_Core.Module1.ModeOuverture.Modification)

    End Sub

    ''' <summary>
    ''' A row is usable only when one is selected and its IDFACTURE is not null.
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

    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
        ' The filter reaches the service through datasetFiltre; the third argument is passed as an
        ' empty string.
        Return SPM_Core.Module1.rs_CustomerInvoice.getListeCNC(modeLoading, datasetFiltre, "")
    End Function

    Public Overrides Sub UpdateFilterRow()
        ' Called by ApplyFilter before the reload, so the reload sees the document number in the
        ' filter row.
        m_liste.grid.Rows(0).Cells.Item("numdoc").Value = m_numdoc
    End Sub

    Private Sub ctx_Delete(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub


        Dim da As TalvoVia.dts_listeCNC.TBL_VLIST_CNCRow = getSelectedRow()
        Dim msg As String
        ' With several rows selected, the generic question is used; with one row, the question
        ' names its NUMDOC. No is the default button.
        If m_liste.SelectedRows.Count > 1 Then
            msg = ressource.GetString("Question_DeleteSelectedItems")
        Else
            msg = ressource.GetString("Question_DeleteCN") & " " & da.NUMDOC & " ?"
        End If
        If MessageBox.Show(msg, ressource.GetString("BD_CustomerCreditNote"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Dim list As New List(Of Integer)
            ' Every selected row's IDFACTURE is sent in one call, not only the current row.
            For Each row As TalvoVia.dts_listeCNC.TBL_VLIST_CNCRow In m_liste.SelectedRows
                list.Add(row.IDFACTURE)
            Next
            Try
                Dim ret As Integer = webCustomerInvoice.del(list.ToArray)
                ' A negative result is shown as a warning, with the returned code passed to
                ' FRM_InfoErreur.
                If ret < 0 Then
                    Dim frm As New FRM_InfoErreur(ressource.GetString("Title_CreditNoteClient"), ressource.GetString("Error_InvoiceUsedBy"), ret, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.FactureUsed, True)
                    frm.ShowDialog()
                    frm.Dispose()
                End If
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim frmError As New FRM_Erreur(ressource.GetString("Error_DeletingCN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CustomerInvoice"), FRM_Erreur.MessageErreurIcone.Error)
                frmError.ShowDialog()
            End Try
            ' Reloads after a confirmed delete, whether it succeeded, returned a negative code or
            ' raised a SOAP error.
            m_liste.RefreshData(PeldeRex.eModeLoading.newList)
        End If

    End Sub
    ''' <summary>
    ''' Requires a valid row, then asks for a report. The report prints every selected credit note,
    ''' not only the current one.
    ''' </summary>
    Private Sub ctx_Print(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub

        Try

            Dim frmReport As New FRM_SelectReport("Invoice", False, FRM_SelectReport.TypeDoc.PO, 0)
            If frmReport.ShowDialog() = DialogResult.OK Then
                DebutAttente()
                Dim reportCr As CrystalDecisions.CrystalReports.Engine.ReportDocument = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
                reportCr.Load(frmReport.FileName)
                Dim list As New List(Of Integer)
                For Each row As TalvoVia.dts_listeCNC.TBL_VLIST_CNCRow In m_liste.SelectedRows
                    list.Add(row.IDFACTURE)
                Next

                Try
                    ' If fetching or binding the print data fails, the report is closed and
                    ' disposed, and the error is rethrown to the outer handler.
                    Dim dts As DataSet = webCustomerInvoice.getPrintInfos(list.ToArray, -1)
                    reportCr.SetDataSource(dts)
                Catch
                    reportCr.Close()
                    reportCr.Dispose()
                    Throw
                End Try

                Dim printerSelect As String = frmReport.GetPrinter
                ' With no printer chosen, the report opens in a preview window and stays open as
                ' the viewer's source. The group tree is shown only when more than one id is
                ' printed.
                If printerSelect Is Nothing Then
                    Dim frm As New FRM_Report(ressource.GetString("Title_CreditNoteClient"))
                    frm.MdiParent = m_MDI
                    frm.FenetreParent = m_MDI
                    If list.Count = 1 Then
                        frm.CRV_Viewer.DisplayGroupTree = False
                    Else
                        frm.CRV_Viewer.DisplayGroupTree = True
                    End If
                    frm.CRV_Viewer.ReportSource = reportCr
                    'pas de printer, on affiche l'écran de prévisualisation
                    frm.Show()
                Else
                    reportCr.PrintOptions.PrinterName = printerSelect

                    Try
                        ' Prints one uncollated copy; page range 0 to 0 prints all pages. The
                        ' report is released afterwards even if printing fails.
                        reportCr.PrintToPrinter(1, False, 0, 0)
                    Finally
                        reportCr.Close()
                        reportCr.Dispose()
                    End Try
                End If
            End If

        Catch ex As Exception
            Dim frm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
            frm.ShowDialog()
            frm.Dispose()
        End Try
        ' Runs after success, after a cancelled dialog and after a caught error.
        FinAttente(False)

    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        Return New CStatutManager_FAC
    End Function
End Class
