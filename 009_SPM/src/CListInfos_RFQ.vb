' Supplies the RFQ variant of the generic document list: it gives the base list its dataset and
' row types, loads rows through rs_RFQ.getListe, writes the document-number filter into the grid
' and builds the context menu. The row-based actions first check isSelectedRowOK and then read
' IDDEVISFOUR from the selected row before calling the web or core services to open, delete, print
' or convert the request. Conversion starts in ctx_ToPO. If a PO is already being created for the
' request, it can ask whether to consolidate into a pending PO picked from a modal list. It then
' hands over to RFQ2PO, which runs the transformation and opens the documents whose IDs come back.
' The conversion menu item is kept in a field so the Opening handler can enable it only for
' partially or fully answered requests.
Option Strict On
Imports TalvoVia
''' <summary>
''' Implémentation de la liste des différents états du document : CListInfos pour les documents de type RFQ
'''  </summary>
Public Class CListInfos_RFQ
    Inherits Global.SPM.CListInfos(Of dts_listeDevisFour, dts_listeDevisFour.TBL_VLIST_DEVISFOURRow)
    ''' <summary>
    ''' Document number used as the list filter; Filter reads and writes it, HasFilter tests it and
    ''' UpdateFilterRow copies it into the grid.
    ''' </summary>
    Private m_numdoc As String
    ''' <summary>
    ''' Kept as a field because ctx_opening toggles its Enabled state on every menu opening. It is
    ''' only assigned in onInitContextMenu, so that must run before the menu opens.
    ''' </summary>
    Private m_ctxToPO As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Leaves m_numdoc as Nothing, which HasFilter reports as no filter.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Preselects a document number so the list opens already filtered on it.
    ''' </summary>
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
            ' VB string comparison treats Nothing as equal to "", so an instance built with the
            ' parameterless constructor also returns False here.
            Return Me.m_numdoc <> ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "Title_RFQList"
        End Get

    End Property


    Public Overrides ReadOnly Property IDSpread As Integer
        Get
            Return 2110
        End Get
    End Property

    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
        ' Passes an empty string where the repair lists pass their m_manualFilter fragment.
        Return SPM_Core.Module1.rs_RFQ.getListe(modeLoading, datasetFiltre, "")
    End Function

    ''' <summary>
    ''' Met à jour la ligne de filtre de la liste
    ''' </summary>
    Public Overrides Sub UpdateFilterRow()
        ' Row 0 is the grid's filter row; writing m_numdoc into its numdoc cell displays the
        ' active filter.
        Me.Liste.grid.Rows(0).Cells("numdoc").Value = Me.m_numdoc
    End Sub

    ''' <summary>
    ''' Initialise le menu pour cette liste
    ''' </summary>
    Protected Overrides Sub onInitContextMenu()
        ' Created and stored before the items are added so that ctx_opening can later enable or
        ' disable this one item; its caption comes from GetLocalStr.
        m_ctxToPO = New System.Windows.Forms.ToolStripMenuItem(Module1.GetLocalStr("ctx_ToPO"), Nothing, New System.EventHandler(AddressOf ctx_ToPO))
        MyBase.m_ctx.Items.Add(MyBase.getContextOpen(AddressOf ctx_Open))
        MyBase.m_ctx.Items.Add(MyBase.getContextNew(AddressOf ctx_New))
        MyBase.m_ctx.Items.Add(MyBase.getContextDelete(AddressOf ctx_Delete))
        MyBase.m_ctx.Items.Add(MyBase.getContextDisplayAll())
        MyBase.m_ctx.Items.Add(m_ctxToPO)
        MyBase.m_ctx.Items.Add(MyBase.getContextPrint(AddressOf ctx_Print))
        MyBase.m_ctx.Items.Add(New ToolStripSeparator())
        MyBase.m_ctx.Items.Add(MyBase.getContextExel())
        ' Opening fires each time the menu is about to appear, so the conversion item reflects the
        ' row selected at that moment.
        AddHandler MyBase.m_ctx.Opening, AddressOf ctx_opening

    End Sub

    Private Sub ctx_opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' With no valid selection the item keeps whatever Enabled state it had; each handler
        ' rechecks the selection anyway.
        If Me.isSelectedRowOK() = False Then Exit Sub
        Dim Rw As dts_listeDevisFour.TBL_VLIST_DEVISFOURRow = DirectCast(Me.m_liste.SelectedRow, dts_listeDevisFour.TBL_VLIST_DEVISFOURRow)
        ' Only the two answered statuses allow conversion; every other status disables the item.
        If Rw.IDSTATUT = TalvoVia.Statut.RFQ.RéponduPartiellement OrElse Rw.IDSTATUT = TalvoVia.Statut.RFQ.RéponduTotalement Then
            m_ctxToPO.Enabled = True
        Else
            m_ctxToPO.Enabled = False
        End If
    End Sub

    Private Sub ctx_ToPO(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.isSelectedRowOK() = False Then Exit Sub
        ' Asks the web service whether a PO is already being created for this request; only in
        ' that case is consolidation offered.
        Dim b As Boolean = Module1.webRFQ.existPOEnCreation(getSelectedRow.IDDEVISFOUR)
        Dim R As System.Windows.Forms.DialogResult
        If b = True Then
            ' Yes leads to consolidation into a chosen pending PO, No creates a new PO with IDPO
            ' 0, and Cancel or closing the box does nothing.
            R = Windows.Forms.MessageBox.Show(Module1.ressource.GetString("Question_POToConsolidate"), Module1.ressource.GetString("Title_RFQ"), Windows.Forms.MessageBoxButtons.YesNoCancel, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1)
            Select Case R
                Case Windows.Forms.DialogResult.Yes
                    ' The value comes from getIdFourFromIDRFQ, whatever the variable name says,
                    ' and is passed to the pending-PO list as its second constructor argument.
                    Dim idRFQ As Integer = SPM_Core.Module1.rs_RFQ.getIdFourFromIDRFQ(getSelectedRow.IDDEVISFOUR)
                    Dim t_POAttente As New CListInfos_PO(CListInfos_PO.ETypeListePO.POAttente, idRFQ)

                    ' The pending-PO list is shown modally in list mode after a filtered load, so
                    ' the user picks one PO row.
                    Dim frm As New FRM_NewList(t_POAttente)
                    frm.ModeListe = True
                    frm.RefreshData(PeldeRex.eModeLoading.Filtre)
                    ' Only OK continues; the selected row is cast to the PO list row type, and its
                    ' IDCMDFOUR becomes the consolidation target.
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Module1.DebutAttente()
                        Dim _row As dts_listeCmdFour.TBL_VLIST_CMDFOURRow = DirectCast(frm.SelectedRow, dts_listeCmdFour.TBL_VLIST_CMDFOURRow)
                        Me.RFQ2PO(getSelectedRow.IDDEVISFOUR, _row.IDCMDFOUR)
                        Module1.FinAttente(False)

                    End If

                Case Windows.Forms.DialogResult.No
                    Me.RFQ2PO(getSelectedRow.IDDEVISFOUR, 0)
                Case Else

            End Select
        Else
            ' No PO in creation, so a new one is always created.
            Me.RFQ2PO(getSelectedRow.IDDEVISFOUR, 0)
        End If
    End Sub

    'Si le idpo = 0 => creer nouvelle po, sinon consolider
    Private Sub RFQ2PO(ByVal IDRFQ As Integer, Optional ByVal IDPO As Integer = 0)
        ' The transformation dialog, set to RFQToPO, collects the copy options; cancelling it ends
        ' the conversion before any service call.
        Dim frm As New FRM_Tranformation
        frm.GetSetTypeDeTransformation = FRM_Tranformation.TypeTransformation.RFQToPO
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'On sait que l'on part de devis fournisseur
            Module1.DebutAttente()
            ' The options are read by position: index 0 goes to NoPriceReq, 1 to CopyAttachmentPR
            ' and 2 to CopyDocRelated, in the order rfqToPO expects them.
            Dim Info() As Boolean = frm.GetSelectedInfos
            Dim NoPriceReq As Boolean = Info(0)
            Dim CopyAttachmentPR As Boolean = Info(1)
            Dim CopyDocRelated As Boolean = Info(2)
            ' Starts as Nothing so that a failed service call leaves it unset and the method stops
            ' after the error dialog.
            Dim aIDDocs() As Integer = Nothing
            Try

                ' Converts or consolidates on the server under the current user and returns an
                ' array of document IDs that the code below opens.
                aIDDocs = Module1.webRFQ.rfqToPO(IDRFQ, IDPO, Module1.User.IDUser, NoPriceReq, CopyAttachmentPR, CopyDocRelated)
            Catch ex As Exception
                ' The exception is shown with its message and stack trace instead of being
                ' rethrown, so the list stays usable.
                Dim err As New FRM_Erreur(Module1.ressource.GetString("Error_SavingPO"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                err.ShowDialog()
                err.Dispose()
            End Try
            'tabPO, tabPurchaser, tabReq

            Module1.FinAttente(False)
            ' Nothing here, whether from a thrown call or from the service, means there is nothing
            ' to open.
            If aIDDocs Is Nothing Then Exit Sub

            ' Opens every non-zero entry before the last index as a PO form in modification mode
            ' inside the MDI parent; zero means no document at that position. For a three-entry
            ' result {15, 0, 40}, i runs from 0 to 1, so PO 15 opens, index 1 is skipped, and 40
            ' is handled below.
            For i As Integer = 0 To aIDDocs.GetUpperBound(0) - 1
                If aIDDocs(i) <> 0 Then
                    Dim POfrm As FRM_PO = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, aIDDocs(i))
                    POfrm.MdiParent = Module1.m_MDI
                    POfrm.open()
                End If
            Next
            ' Index 2 is read directly, so the returned array must have at least three entries; a
            ' non-zero value opens as a requisition form.
            If aIDDocs(2) <> 0 Then
                Dim Reqfrm As New FRM_REQUISITION()
                Reqfrm.Mode = SPM_Core.Module1.ModeOuverture.Modification
                Reqfrm.IDRequisition = aIDDocs(2)
                Reqfrm.MdiParent = Module1.m_MDI
                Reqfrm.open()
            End If


        End If
    End Sub

    Private Sub ctx_New(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Needs no selection: creation is delegated to the MDI parent with
        ' TypeDocument.DevisFournisseur.
        Module1.m_MDI.CreateNewDocument(TypeDocument.DevisFournisseur)
    End Sub

    Private Sub ctx_Open(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.isSelectedRowOK() = False Then Exit Sub
        Dim IDRFQ As Integer = DirectCast(Me.m_liste.SelectedRow, dts_listeDevisFour.TBL_VLIST_DEVISFOURRow).IDDEVISFOUR
        Dim F As New FRM_RFQ
        F.Mode = SPM_Core.Module1.ModeOuverture.Modification
        F.IDRFQ = IDRFQ
        F.MdiParent = Module1.m_MDI
        ' The form is shown only if open reports success, so a failed load leaves no empty window
        ' behind.
        If F.open() = True Then
            F.Show()
        End If
    End Sub

    Private Sub ctx_Delete(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.isSelectedRowOK() = False Then Exit Sub
        Dim q As String = ""
        ' Several selected rows get a generic question; a single row names its ID, e.g. ID 42
        ' yields the Question_DeleteRFQ text followed by " 42 ?".
        If Me.m_liste.SelectedRows.Count > 1 Then
            q = Module1.ressource.GetString("Question_DeleteSelectedItems")
        Else
            q = Module1.ressource.GetString("Question_DeleteRFQ") & " " & DirectCast(Me.m_liste.SelectedRow, dts_listeDevisFour.TBL_VLIST_DEVISFOURRow).IDDEVISFOUR & " ?"
        End If

        ' Button2 (No) is the default, so pressing Enter does not delete.
        If Windows.Forms.MessageBox.Show(q, Module1.ressource.GetString("Title_RFQ"), Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Module1.DebutAttente()
            Dim tIDRFQ As New List(Of Integer)
            ' All selected rows are collected and deleted in a single service call.
            For Each row As Data.DataRow In Me.m_liste.SelectedRows
                Dim r As dts_listeDevisFour.TBL_VLIST_DEVISFOURRow = DirectCast(row, dts_listeDevisFour.TBL_VLIST_DEVISFOURRow)
                tIDRFQ.Add(r.IDDEVISFOUR)
            Next
            Try
                Dim res As Integer = Module1.webRFQ.del(tIDRFQ.ToArray, Module1.User.IDUser)
                ' A negative result is passed to the info dialog under the Error_RFQUsedBy
                ' message; zero or positive results show nothing.
                If res < 0 Then
                    Dim errFrm As New FRM_InfoErreur(Module1.ressource.GetString("Title_RFQ"), Module1.ressource.GetString("Error_RFQUsedBy"), res, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.supp, True)
                    errFrm.ShowDialog()
                    errFrm.Dispose()
                End If
            Catch ex As Exception
                Dim err As New FRM_Erreur(Module1.ressource.GetString("Error_DeletingRFQ"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                err.ShowDialog()
            End Try
            Module1.FinAttente(False)
        End If
        ' Runs whether or not the user confirmed, so the grid is reloaded with the current filter
        ' either way.
        Me.Liste.RefreshData(PeldeRex.eModeLoading.Filtre)
    End Sub

    ''' <summary>
    ''' Shared guard for the row actions. It requires a selected row whose IDDEVISFOUR is not null,
    ''' because the typed IDDEVISFOUR getter throws on a null column.
    ''' </summary>
    Public Function isSelectedRowOK() As Boolean
        If m_liste.SelectedRow Is Nothing Then Return False
        If DirectCast(m_liste.SelectedRow, dts_listeDevisFour.TBL_VLIST_DEVISFOURRow).IsIDDEVISFOURNull = True Then Return False
        Return True
    End Function

    Private Sub ctx_Print(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me.isSelectedRowOK() = False Then Exit Sub
        Dim Report As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Try
            ' The report picker supplies the report file through FileName and either a printer
            ' name or Nothing through GetPrinter.
            Dim frm As New FRM_SelectReport("RFQ", False, FRM_SelectReport.TypeDoc.RFQ, 0)
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Module1.DebutAttente()

                Report = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
                Report.Load(frm.FileName)
                Dim tvRFQ As New List(Of Integer)
                ' Every selected request goes into one list, so a single dataset feeds the whole
                ' report.
                For Each r As Data.DataRow In Me.m_liste.SelectedRows
                    tvRFQ.Add(DirectCast(r, dts_listeDevisFour.TBL_VLIST_DEVISFOURRow).IDDEVISFOUR)
                Next

                Dim ds As System.Data.DataSet = Module1.webRFQ.getPrintInfos(tvRFQ.ToArray, -1, Nothing)
                Report.SetDataSource(ds)


                Dim myPrinter As String = frm.GetPrinter
                ' Without a printer, the report opens in a viewer window that keeps the
                ' ReportDocument as its source, so it is not closed here. With a printer, it is
                ' printed straight away and then closed and disposed.
                If myPrinter Is Nothing Then
                    Dim F As New FRM_Report(Module1.ressource.GetString("Title_RFQ"))
                    F.MdiParent = Module1.m_MDI
                    F.FenetreParent = Module1.m_MDI
                    ' The group tree is hidden when only one request is printed and shown when
                    ' several are printed together.
                    If tvRFQ.Count = 1 Then
                        F.CRV_Viewer.DisplayGroupTree = False
                    Else
                        F.CRV_Viewer.DisplayGroupTree = True
                    End If
                    F.CRV_Viewer.ReportSource = Report
                    F.Show()
                Else
                    Report.PrintOptions.PrinterName = myPrinter
                    ' One copy, not collated; start and end page 0 print all pages.
                    Report.PrintToPrinter(1, False, 0, 0)
                    Report.Close()
                    Report.Dispose()

                End If


            End If
        Catch ex As Exception
            Dim err As New FRM_Erreur(Module1.ressource.GetString("Error_GettingReport"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
            err.ShowDialog()
            err.Dispose()
            ' On failure, any report already created is released here, since no viewer took
            ' ownership of it.
            If Report IsNot Nothing Then
                Report.Close()
                Report.Dispose()
            End If
        End Try
        Module1.FinAttente(False)
    End Sub


    Protected Overrides Sub onDoubleClickNormal()
        ' Double-click reuses the open handler; it ignores sender and e, so Nothing is passed for
        ' both.
        ctx_Open(Nothing, Nothing)
    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        ' Returns a fresh status manager on every call.
        Return New CStatutManager_RFQ
    End Function
End Class
