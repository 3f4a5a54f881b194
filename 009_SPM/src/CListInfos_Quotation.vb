' Shows customer quotations in a list grid and runs the actions of its context menu on them. The
' constructors set the list's scope. One takes a document number, which UpdateFilterRow writes
' into the grid. The other takes a customer id and turns it into an extra filter clause, which
' me_refresh passes to rs_Quotation.getListe. Every menu handler first calls isSelectedRowOK, then
' opens, creates, deletes, prints or converts the selected quotations through FRM_QUOTATION,
' webQuotation, Crystal Reports and FRM_REQUISITION. ctx_opening expects the requisition item at
' the position onInitContextMenu gives it.
Imports TalvoVia.dts_listeDevisClient
Imports TalvoVia.dts_listeDevisClient.TBL_VLIST_DEVISCLIENTRow
Imports TalvoVia

Public Class CListInfos_Quotation
    Inherits CListInfos(Of dts_listeDevisClient, System.Data.DataRow)

    ''' <summary>
    ''' Document number used as the initial filter; HasFilter, Filter and UpdateFilterRow all read
    ''' this one field.
    ''' </summary>
    Private m_numdoc As String
    ''' <summary>
    ''' Extra filter clause passed as it stands to rs_Quotation.getListe; it stays Nothing unless
    ''' the customer constructor ran.
    ''' </summary>
    Private m_manualFilter As String

    Sub New()
    End Sub
    Sub New(ByVal numdoc As String)
        m_numdoc = numdoc
    End Sub
    Sub New(ByVal idCustomer As Integer)
        ' For idCustomer = 57 this yields " and idclient = 57 and idstatut >= 4 ", a fragment that
        ' starts with "and" so it can follow an existing condition.
        m_manualFilter = " and idclient = " & idCustomer & " and idstatut >= " & 4 & " "
    End Sub
    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "Title_QuotationsList"
        End Get
    End Property
    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2107
        End Get
    End Property
    Protected Overrides Sub onInitContextMenu()
        ' Kept in a local rather than a field, so ctx_opening later finds this item by its index
        ' in m_ctx.Items.
        Dim ctxRequisition As New System.Windows.Forms.ToolStripMenuItem(GetLocalStr("ctx_ChangeToReq"), Nothing, AddressOf Me.ctx_ChangeToReq)

        With m_ctx
            .Items.Add(getContextOpen(AddressOf ctx_Open))
            .Items.Add(getContextNew(AddressOf ctx_New))
            .Items.Add(getContextDelete(AddressOf ctx_Delete))
            .Items.Add(getContextDisplayAll())
            ' Fifth item added, so index 4, which ctx_opening depends on; inserting or moving an
            ' item above this line would make that lookup read the wrong entry or fail its cast.
            .Items.Add(ctxRequisition)
            .Items.Add(getContextPrint(AddressOf ctx_Print))
            .Items.Add(New System.Windows.Forms.ToolStripSeparator)
            .Items.Add(getContextExel())
            AddHandler .Opening, AddressOf ctx_opening
        End With

    End Sub

    ''' <summary>
    ''' Guards every handler: a row must be selected and must carry a quotation id before the
    ''' handlers cast it and read iddevisclient.
    ''' </summary>
    Public Function isSelectedRowOK() As Boolean
        If m_liste.SelectedRow Is Nothing Then Return False
        If DirectCast(m_liste.SelectedRow, TBL_VLIST_DEVISCLIENTRow).IsiddevisclientNull Then Return False

        Return True
    End Function

    Private Sub ctx_opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If Not isSelectedRowOK() Then Exit Sub

        Dim row As dts_listeDevisClient.TBL_VLIST_DEVISCLIENTRow = m_liste.SelectedRow

        ' Index 4 follows the order of the Adds in onInitContextMenu: open, new, delete, display
        ' all, then requisition.
        Dim ctxRequisition As System.Windows.Forms.ToolStripMenuItem = m_ctx.Items(4)

        If row.IsidstatutNull Then
            ctxRequisition.Enabled = False
        Else
            ' Conversion is offered only from the sent status upward and never for the
            ' closed-refused status; VB And evaluates both sides, which is harmless here because
            ' idstatut was just checked for null.
            ctxRequisition.Enabled = row.idstatut >= TalvoVia.Statut.Quotation.Envoyée And row.idstatut <> TalvoVia.Statut.Quotation.ClôturéeRefusée
        End If

    End Sub

    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
        ' The manual filter is Nothing when the parameterless or numdoc constructor was used.
        Return SPM_Core.rs_Quotation.getListe(modeLoading, datasetFiltre, m_manualFilter)
    End Function

    Private Sub ctx_ExportExel(ByVal sender As Object, ByVal e As System.EventArgs)
        WelreRex.CExcelWithSmartXLS.ExportGrid(Liste.grid, Liste.Text)
    End Sub


    Private Sub ctx_New(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim quot As New FRM_QUOTATION
        ' A new quotation form gets id 0 and is shown with Show, while ctx_Open sets an existing
        ' id and calls open().
        quot.Mode = ModeOuverture.NEW
        quot.IDQuotation = 0
        quot.MdiParent = m_MDI
        quot.Show()
    End Sub

    Private Sub ctx_Open(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub

        Dim row As dts_listeDevisClient.TBL_VLIST_DEVISCLIENTRow = m_liste.SelectedRow
        If row Is Nothing Then Exit Sub


        Dim quot As New FRM_QUOTATION
        quot.Mode = ModeOuverture.EDIT
        ' Mode and IDQuotation are set before open() is called, inside the same MDI parent.
        quot.IDQuotation = row.iddevisclient
        quot.MdiParent = m_MDI
        quot.open()
    End Sub
    Private Sub ctx_Delete(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub
        Dim msg As String

        ' Demande de confirmation
        If m_liste.SelectedRows.Count > 1 Then
            ' With several rows selected a generic question is asked; with one, the question names
            ' that row's numdoc.
            msg = ressource.GetString("Question_DeleteSelectedItems")

        Else
            msg = ressource.GetString("Question_DeleteQuotation") & " " & DirectCast(m_liste.SelectedRow, dts_listeDevisClient.TBL_VLIST_DEVISCLIENTRow).numdoc & " ?"
        End If
        ' Button2 makes No the default, so pressing Enter does not delete.
        If MessageBox.Show(msg, ressource.GetString("Title_Quotation"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' On effectue chaque suppression
            DebutAttente()


            Dim row As dts_listeDevisClient.TBL_VLIST_DEVISCLIENTRow
            Dim idQuotation As New List(Of Integer)
            ' Every selected row is gathered and sent in a single del call, not only the focused
            ' one.
            For Each row In m_liste.SelectedRows
                idQuotation.Add(row.iddevisclient)
            Next
            Dim ret As Integer
            Try
                ret = webQuotation.del(idQuotation.ToArray())
                ' A negative return is passed to FRM_InfoErreur along with the
                ' Error_QuotationUsedBy message.
                If ret < 0 Then
                    Dim frm As New FRM_InfoErreur(ressource.GetString("Title_Quotation"), ressource.GetString("Error_QuotationUsedBy"), ret, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DELETE)
                    frm.ShowDialog()
                    frm.Dispose()
                End If
            Catch ex As System.Web.Services.Protocols.SoapException
                ' Only SOAP faults from the web service are caught here.
                Dim frm As New FRM_Erreur(ressource.GetString("Error_DeletingQuotation"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()
            End Try

            FinAttente()
        End If
    End Sub

    Private Sub ctx_ChangeToReq(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub

        Dim row As dts_listeDevisClient.TBL_VLIST_DEVISCLIENTRow = m_liste.SelectedRow

        ' The requisition is built from this quotation's id and expiry date, under the same MDI
        ' parent.
        FRM_REQUISITION.CreateRequisitionFromQuotation(row.expirydate, row.iddevisclient, m_MDI)

    End Sub

    Private Sub ctx_Print(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub
        DebutAttente()
        Dim report As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Try
            ' Lets the user pick a report file and, optionally, a printer.
            Dim frm As New FRM_SelectReport("QUOT", False, FRM_SelectReport.TypeDoc.Quotation, 0)
            If frm.ShowDialog() = DialogResult.OK Then
                DebutAttente()
                report = New CrystalDecisions.CrystalReports.Engine.ReportDocument

                report.Load(frm.FileName)

                ' On r?cup?e la liste des num?ro ? 
                Dim idDocs As New List(Of Integer)
                ' All selected quotations go into one data set, so a multi-selection comes out as
                ' a single report.
                For Each Row As dts_listeDevisClient.TBL_VLIST_DEVISCLIENTRow In Me.m_liste.SelectedRows
                    idDocs.Add(Row.iddevisclient)
                Next

                ' On charge les donn?es
                Dim ds As DataSet = webQuotation.getPrintInfos(idDocs.ToArray(), -1, Nothing)


                report.SetDataSource(ds)

                Dim PrinterName As String = frm.GetPrinter
                ' No printer chosen means preview; the report is left open because the viewer
                ' keeps using it.
                If PrinterName Is Nothing Then
                    ' L'impression se fait en pr?view
                    Dim frm2 As New FRM_Report(ressource.GetString("Title_Quotation"))
                    frm2.MdiParent = m_MDI
                    frm2.FenetreParent = m_MDI


                    ' With one quotation the group tree is hidden; with two or more it is shown so
                    ' the user can move between documents.
                    If (idDocs.Count = 1) Then
                        ' On empeche l'affichage de l'arbre des groupe si on imprime une facture seule
                        frm2.CRV_Viewer.DisplayGroupTree = False
                    Else
                        frm2.CRV_Viewer.DisplayGroupTree = True
                    End If
                    frm2.CRV_Viewer.ReportSource = report
                    frm2.Show()
                Else
                    report.PrintOptions.PrinterName = PrinterName
                    ' Prints one copy, uncollated, with start and end page 0 asking Crystal
                    ' Reports for every page; the report is then closed and disposed because
                    ' printing is done.
                    report.PrintToPrinter(1, False, 0, 0)
                    report.Close()
                    report.Dispose()
                End If

            End If

        Catch ex As Exception
            ' Releases a partly built report on any failure, whether in loading, data retrieval or
            ' printing.
            If report IsNot Nothing Then
                report.Close()
                report.Dispose()
            End If
            Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            frm.ShowDialog()
            frm.Dispose()

        End Try
        FinAttente()
    End Sub

    Protected Overrides Sub onDoubleClickNormal()
        ' A double-click reuses the Open handler and so the same selection check.
        ctx_Open(Nothing, Nothing)
    End Sub

    Public Overrides Sub UpdateFilterRow()
        ' Row 0 of the grid receives the document number in its numdoc cell.
        Liste.grid.Rows(0).Cells("numdoc").Value = m_numdoc
    End Sub

    Public Overrides ReadOnly Property HasFilter() As Boolean
        Get
            ' VB string comparison treats Nothing as "", so HasFilter is False both when no number
            ' was given and when an empty one was.
            Return m_numdoc <> ""
        End Get
    End Property

    Public Overrides Property Filter() As String
        Get
            Return (m_numdoc)
        End Get
        Set(ByVal value As String)
            m_numdoc = value
        End Set
    End Property

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        ' Status handling for this list comes from CStatutManager_QTN.
        Return New CStatutManager_QTN
    End Function
End Class
