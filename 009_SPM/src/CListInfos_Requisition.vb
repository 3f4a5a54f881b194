' A customer requisition list that adds optional restrictions to the rows it loads and offers a
' context menu over the selected rows. The constructor picks either a document-number filter or an
' SQL-like status filter; me_refresh passes that filter to the requisition service, and
' UpdateFilterRow pushes the number into the grid. onInitContextMenu builds the menu, and
' ctx_opening enables the transfer and delete items from the selected row before it shows. Each
' handler first checks isSelectedRowOK, then works through webRequisition and opens forms under
' m_MDI. Delete, print, folder and transfer refresh the list afterwards.
Imports PeldeRex
Imports DRADEREX_Tools
Imports System.Web.Services.Protocols
Imports TalvoVia
Imports SPM_Core

Public Class CListInfos_Requisition
    Inherits CListInfos(Of TalvoVia.dts_listeCmdClient, TalvoVia.dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow)
    Public Enum ETypeListeRequisition
        None = 0
        RequisitionToDeliver = 1
        RequisitionConsolidable = 2
    End Enum

    ''' <summary>
    ''' Document number used as the list filter; it is exposed through Filter and written into the
    ''' grid's filter row.
    ''' </summary>
    Private m_numdoc As String
    ''' <summary>
    ''' Extra condition passed to getListe on every refresh; it stays Nothing unless the list-type
    ''' constructor sets it.
    ''' </summary>
    Private m_manualFilter As String

    ''' <summary>
    ''' Kept as a field so ctx_opening can enable or disable it for each selected row.
    ''' </summary>
    Private m_ctxToPO As System.Windows.Forms.ToolStripMenuItem
    Private m_ctxDelete As System.Windows.Forms.ToolStripMenuItem

    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' Only m_numdoc is set here; VB still calls the parameterless base constructor implicitly, and
    ''' m_manualFilter stays Nothing.
    ''' </summary>
    Public Sub New(ByVal numdoc As String)
        m_numdoc = numdoc
    End Sub

    ''' <summary>
    ''' Builds a status clause that starts with "and", so it reads as an extra condition on the list
    ''' query; ETypeListeRequisition.None leaves no clause.
    ''' </summary>
    Public Sub New(ByVal typeliste As ETypeListeRequisition, Optional ByVal idClient As Integer = 0)

        If typeliste = ETypeListeRequisition.RequisitionToDeliver Then
            m_manualFilter = "and idstatut in (" & CInt(CEnumStatutCmd.EnCours) & ", " & CInt(CEnumStatutCmd.ValideClientPartiellement) & " ," & CInt(CEnumStatutCmd.ValideClient) & ") "
        End If

        If typeliste = ETypeListeRequisition.RequisitionConsolidable Then
            ' For idClient = 42 the clause becomes "and idconsigneexp in (1, 2) and idtiers = 42
            ' and idstatut < " followed by the integer value of Commande. Because Commande shares
            ' Validée's value, validated requisitions are excluded.
            m_manualFilter = "and idconsigneexp in (1, 2) and idtiers = " & idClient & " and idstatut < " & CInt(CEnumStatutCmd.Commande) & " "
        End If
    End Sub

    Public Overrides Sub UpdateFilterRow()
        ' Writes the current document number into the numdoc cell of the first grid row.
        Me.Liste.grid.Rows(0).Cells("numdoc").Value = m_numdoc
    End Sub

    Public Overrides ReadOnly Property HasFilter() As Boolean
        Get
            Return m_numdoc <> ""
        End Get
    End Property


    Public Overrides Property Filter() As String
        Get
            Return m_numdoc
        End Get
        Set(ByVal value As String)
            m_numdoc = value
        End Set
    End Property

    Protected Overrides ReadOnly Property Header As String
        Get
            Return "Title_RequisitionsList"
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpread As Integer
        Get
            Return 2108
        End Get
    End Property

    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As eModeLoading) As TalvoVia.CListResult
        ' The loading mode and the user's filter dataset come from the caller; only the
        ' constructor-built clause is added here.
        Return SPM_Core.Module1.rs_Requisition.getListe(modeLoading, datasetFiltre, m_manualFilter)
    End Function

    Protected Overrides Sub onDoubleClickNormal()
        ctx_Open(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Every context handler calls this first: a row must be selected and its IDCMDCLIENT must not
    ''' be null before any action runs.
    ''' </summary>
    Public Function isSelectedRowOK() As Boolean
        If Me.m_liste.SelectedRow Is Nothing Then
            Return False
        End If
        If CType(Me.m_liste.SelectedRow, dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow).IsIDCMDCLIENTNull Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The Delete and ToPO items are stored in fields for ctx_opening, while the other items are
    ''' added directly. The order of the Add calls is the order shown in the menu.
    ''' </summary>
    Protected Overrides Sub onInitContextMenu()
        Dim ctxPOstatus As New Windows.Forms.ToolStripMenuItem(GetLocalStr("ctx_POStatus"), Nothing, AddressOf Me.ctx_POStatus)
        m_ctxToPO = New Windows.Forms.ToolStripMenuItem(GetLocalStr("ctx_ToPO"), Nothing, AddressOf Me.ctx_ToPO)
        Dim ctxChangeFolder As New System.Windows.Forms.ToolStripMenuItem(GetLocalStr("ctx_ChangeFolder"), Nothing, AddressOf Me.ctx_folder)
        m_ctx.Items.Add(getContextOpen(AddressOf Me.ctx_Open))
        m_ctx.Items.Add(getContextNew(AddressOf Me.ctx_New))
        m_ctxDelete = getContextDelete(AddressOf Me.ctx_Delete)
        m_ctx.Items.Add(m_ctxDelete)
        m_ctx.Items.Add(getContextDisplayAll())
        m_ctx.Items.Add(m_ctxToPO)

        m_ctx.Items.Add(getContextPrint(AddressOf ctx_Print))
        m_ctx.Items.Add(ctxChangeFolder)
        m_ctx.Items.Add(ctxPOstatus)
        m_ctx.Items.Add(New System.Windows.Forms.ToolStripSeparator)
        m_ctx.Items.Add(getContextExel())

        AddHandler m_ctx.Opening, AddressOf ctx_opening

        ' Multi-selection lets delete, print and change-folder act on several rows at once.
        Me.m_liste.grid.MultiSelect = True
    End Sub

    Private Sub ctx_opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' With no valid row, the items keep whatever enabled state the previous opening left them
        ' in.
        If Not isSelectedRowOK() Then
            Exit Sub
        End If

        Dim row As dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow
        row = CType(Me.m_liste.SelectedRow, dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow)

        ' Transfer to PO needs a status from Commande up to, but not including, Livre, and no
        ' inter-site flag. A validated row with INTERSITE = 0 enables it; a closed and settled row
        ' disables it.
        If row.IDSTATUT >= eStatutCmdClient.Commande AndAlso row.IDSTATUT < eStatutCmdClient.Livre AndAlso row.INTERSITE = 0 Then
            Me.m_ctxToPO.Enabled = True
        Else
            Me.m_ctxToPO.Enabled = False
        End If
        ' Inter-site rows can never be deleted from this menu.
        If row.INTERSITE <> 0 Then
            Me.m_ctxDelete.Enabled = False
        Else
            Me.m_ctxDelete.Enabled = True
        End If

    End Sub

    Private Sub ctx_New(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Win As New FRM_REQUISITION()
        Win.Mode = EModal.Creation
        Win.IDRequisition = 0
        Win.MdiParent = m_MDI
        ' The window is shown only when open reports success.
        If Win.open Then
            Win.Show()
        End If
    End Sub

    Private Sub ctx_Open(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then
            Exit Sub
        End If

        Dim row As dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow
        row = CType(m_liste.SelectedRow, dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow)

        If row Is Nothing Then
            Exit Sub
        End If

        Dim Win As New FRM_REQUISITION()
        ' Unlike ctx_New, the window is not shown here; only open is called.
        Win.Mode = EModal.Modif
        Win.IDRequisition = row.IDCMDCLIENT
        Win.MdiParent = m_MDI

        Win.open()
    End Sub

    Private Sub ctx_Delete(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then
            Exit Sub
        End If
        Dim msg As String
        ' With several rows selected, the question is generic; with one row, it names that row's
        ' NUMDOC.
        If m_liste.SelectedRows.Count > 1 Then
            msg = ressource.GetString("Question_DeleteSelectedItems")
        Else
            msg = ressource.GetString("Question_DeleteRequisition") & " " & CType(m_liste.SelectedRow, dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow).NUMDOC & " ?"
        End If
        ' Button2 makes No the default answer, so pressing Enter does not delete.
        If MessageBox.Show(msg, ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim row As dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow
            Dim rows As dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow

            ' Holds the row under focus; its NUMDOC is used in the refusal message.
            rows = CType(m_liste.SelectedRow, dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow)

            Dim idReq As New List(Of Integer)
            For Each row In m_liste.SelectedRows
                idReq.Add(row.IDCMDCLIENT)
            Next

            Dim retour As Integer
            Try
                Dim checkDel As CRetourSuppression
                ' Permission is asked for the first collected ID only. A refusal shows the
                ' service's message and leaves before the wait cursor starts and before anything
                ' is deleted.
                checkDel = webRequisition.allowDelete(idReq(0))
                If checkDel.allow = False Then
                    Dim pnEntete As String = GetLocalStr("DocCantBeDeleted").Replace("[DOC]", rows.NUMDOC) & Chr(13) & Chr(10) & checkDel.message
                    MessageBox.Show(pnEntete, Title, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
                Module1.DebutAttente()
                ' All selected IDs are deleted in one call. A negative return is treated as an
                ' error code and shown in an info window along with that code.
                retour = webRequisition.del(idReq.ToArray)
                If retour < 0 Then
                    Dim frmInfo As New FRM_InfoErreur(ressource.GetString("Title_Requisition"), ressource.GetString("Error_RequisitionUsedBy"), retour, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.SelectContact, True)
                    frmInfo.ShowDialog()
                    frmInfo.Dispose()
                End If
            Catch Soex As SoapException
                Dim erreur As New FRM_Erreur(ressource.GetString("Error_DeletingRequisition"), Soex.Message & Chr(13) & Soex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.[Error])
                erreur.ShowDialog()
            End Try
            Module1.FinAttente(False)
        End If
        ' The list is reloaded even when the user answers No.
        m_liste.RefreshData()
    End Sub

    Private Sub ctx_Print(ByVal sender As Object, ByVal e As EventArgs)
        Dim row As dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow

        If Not isSelectedRowOK() Then
            Exit Sub
        End If
        DebutAttente()
        Try
            Dim frm As FRM_SelectReport
            ' The report picker is opened for "REQI" reports; the file it returns is loaded into a
            ' Crystal Reports document.
            frm = New FRM_SelectReport("REQI", False, FRM_SelectReport.TypeDoc.Quotation, 0)
            If frm.ShowDialog() = DialogResult.OK Then
                DebutAttente()
                Dim rapport As CrystalDecisions.CrystalReports.Engine.ReportDocument
                Dim dataset As System.Data.DataSet
                rapport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                rapport.Load(frm.FileName)

                Dim idReq As New List(Of Integer)
                For Each row In m_liste.SelectedRows
                    idReq.Add(row.IDCMDCLIENT)
                Next

                ' One print dataset is fetched for all selected requisitions, so a single report
                ' covers them all.
                dataset = webRequisition.getPrintInfos(idReq.ToArray, -1, Nothing)
                rapport.SetDataSource(dataset)

                Dim printer As String
                printer = frm.GetPrinter

                ' With no printer chosen, the report opens as a preview in an MDI child window,
                ' and the group tree is shown only when more than one requisition is printed.
                ' Otherwise one copy is sent to the chosen printer and the document is released.
                If printer Is Nothing Then
                    Dim fen As New FRM_Report(ressource.GetString("Title_Requisition"))
                    fen.MdiParent = m_MDI
                    fen.FenetreParent = m_MDI
                    If idReq.Count = 1 Then
                        fen.CRV_Viewer.DisplayGroupTree = False
                    Else
                        fen.CRV_Viewer.DisplayGroupTree = True
                    End If
                    fen.CRV_Viewer.ReportSource = rapport
                    fen.Show()
                Else
                    rapport.PrintOptions.PrinterName = printer
                    rapport.PrintToPrinter(1, False, 0, 0)
                    rapport.Close()
                    rapport.Dispose()
                End If
            End If
        Catch ex As Exception
            Dim msg As New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.[Error])
            msg.ShowDialog()
            msg.Dispose()
        End Try
        FinAttente(False)

    End Sub

    Private Sub ctx_POStatus(ByVal sender As Object, ByVal e As System.EventArgs)
        If isSelectedRowOK() = False Then Exit Sub
        Dim row As dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow
        row = CType(Me.m_liste.SelectedRow, dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow)
        Dim win As New FRM_POStatus
        win.MdiParent = m_MDI
        ' The window is shown before setClient fills it. The value passed as the client ID is the
        ' row's IDCMDCLIENT, together with its CODE and NOM.
        win.Show()
        Dim idClient As Integer
        Dim codeClient As String
        Dim nomClient As String
        idClient = row.IDCMDCLIENT
        codeClient = row.CODE
        nomClient = row.NOM
        win.setClient(idClient, codeClient, nomClient)
    End Sub

    Private Sub ctx_folder(ByVal sender As Object, ByVal e As System.EventArgs)
        If isSelectedRowOK() = False Then Exit Sub

        ' Two parallel lists: index i holds a selected requisition's ID and its current folder. A
        ' null BANETTE is stored as an empty string.
        Dim listeIdRequest, listeFolder As New ArrayList

        Dim idReq As New List(Of Integer)
        For Each row As dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow In m_liste.SelectedRows
            idReq.Add(row.IDCMDCLIENT)
        Next


        Dim nFolder As String
        For i As Integer = 0 To idReq.Count - 1
            Dim idRequest As Integer = CInt(m_liste.SelectedRows(i)("IDCMDCLIENT"))
            nFolder = ""
            Dim selectItem As dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow
            selectItem = CType(m_liste.SelectedRows(i), dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow)
            If selectItem.IsBANETTENull = False Then
                nFolder = selectItem.BANETTE
            End If
            listeIdRequest.Add(idRequest)
            listeFolder.Add(nFolder)
        Next

        ' Requisitions from different sites cannot be moved together; the check covers every
        ' selected ID before any dialog opens.
        If webRequisition.IsSameSite(listeIdRequest.ToArray(GetType(Integer))) = False Then
            Module1.MsgBox("Message_ErrorModifyFolder", "Title_RequisitionsList", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim idRequestFolder As Integer = CInt(listeIdRequest(0))
        Dim nFolderOri As String = CStr(listeFolder(0))

        ' The folder dialog is seeded from the first selected row only.
        Dim winFolder As New FRM_FOLDER(idRequestFolder, nFolderOri)
        If winFolder.ShowDialog() = DialogResult.OK Then
            Try
                For j As Integer = 0 To listeIdRequest.Count - 1
                    Dim nFolderSel As String = CStr(listeFolder(j))
                    ' Only rows whose current folder name differs from the chosen one are moved.
                    ' If the rows are in folders A and B and the user picks A, only the second row
                    ' is changed.
                    If winFolder.Folder <> nFolderSel Then
                        ' The move uses the chosen folder's ID and records the current user.
                        webRequisition.ChangeFolder(CType(listeIdRequest(j), Integer), winFolder.IdBanette, User.IDUser)
                    End If
                Next
                ' The refresh sits inside the Try, so a failed move skips it and shows the error
                ' dialog instead.
                m_liste.RefreshData()
            Catch ex As Exception
                Dim msg As New FRM_Erreur(ressource.GetString("Error_ModifyingTray"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_RequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                msg.ShowDialog()
                msg.Dispose()
            End Try
        End If
    End Sub


    Private Sub ctx_ToPO(ByVal sender As Object, ByVal e As System.EventArgs)
        If isSelectedRowOK() = False Then Exit Sub
        DebutAttente()
        Dim frm As New FRM_SelectPOToComplete
        ' Only the focused row is transferred, even when several rows are selected.
        Dim idReq As Integer = CType(m_liste.SelectedRow, dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow).IDCMDCLIENT
        frm.SetIDReq = idReq
        Try
            frm.SetRefReq = webRequisition.getReferences(idReq)
        Catch ex As Exception
            Dim msg As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionRef"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            msg.ShowDialog()
            msg.Dispose()
            ' The wait cursor is cleared here because Exit Sub skips the FinAttente at the end.
            FinAttente(False)
            Exit Sub
        End Try
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim tbRetour As CRequisition.SRetourToPO()
            tbRetour = frm.GetRetour
            If Not tbRetour Is Nothing Then
                ' Each returned entry can open a requisition window, a PO window, both, or
                ' neither. A zero ID means nothing to open for that side, and the inter-site flag
                ' is passed to the requisition window.
                For cpt As Integer = 0 To tbRetour.GetUpperBound(0)
                    If tbRetour(cpt).IDRequisition <> 0 Then
                        Dim winFac As New FRM_REQUISITION()
                        winFac.Mode = EModal.TransfertRequisition
                        winFac.IDRequisition = tbRetour(cpt).IDRequisition
                        winFac.SetInterSite = tbRetour(cpt).InterSite
                        winFac.MdiParent = m_MDI
                        winFac.open()
                    End If
                    If tbRetour(cpt).IDPO <> 0 Then
                        Dim win As New FRM_PO(EModal.TransfertCmd, tbRetour(cpt).IDPO)
                        win.MdiParent = m_MDI
                        win.open()
                    End If
                Next
                ' The opened windows are cascaded and the list is reloaded, but only when the
                ' dialog returned a non-Nothing array.
                m_MDI.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
                m_liste.RefreshData()
            End If
        End If
        FinAttente(False)
    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        ' A new status manager is created on every call.
        Return New CStatutManager_REQ()
    End Function

    ''' <summary>
    ''' Opening modes of the windows this list opens: a new requisition, an existing one, and the
    ''' requisitions and POs that come out of a transfer to PO (opened for edition).
    ''' </summary>
    Private Enum EModal
        Creation = SPM_Core.Module1.ModeOuverture.Creation
        Modif = SPM_Core.Module1.ModeOuverture.Modification
        ''' <summary>
        ''' TransfertRequisition and TransfertCmd carry the same underlying value as Modif.
        ''' </summary>
        TransfertRequisition = SPM_Core.Module1.ModeOuverture.Modification
        TransfertCmd = SPM_Core.Module1.ModeOuverture.Modification
    End Enum

    ''' <summary>
    ''' Stages of a customer requisition used by the list filters, joined to the requisition
    ''' statuses (TalvoVia.Statut.Requisition, codes 10-17): an order is a validated requisition,
    ''' delivered is closed and settled; the requisitions still to deliver are validated, waiting
    ''' for shipping or partly shipped.
    ''' </summary>
    Private Enum CEnumStatutCmd
        ValideClient = TalvoVia.Statut.Requisition.Validée
        ValideClientPartiellement = TalvoVia.Statut.Requisition.EnCoursExpedition
        EnCours = TalvoVia.Statut.Requisition.EnAttenteExpedition
        ''' <summary>
        ''' Commande and ValideClient share one value, so "ordered" and "validated by client" are
        ''' the same status in the filters and in ctx_opening.
        ''' </summary>
        Commande = TalvoVia.Statut.Requisition.Validée
        Livre = TalvoVia.Statut.Requisition.ClôturéeSoldée
    End Enum

    ''' <summary>
    ''' Copies the two bounds used by ctx_opening to decide whether transfer to PO is offered.
    ''' </summary>
    Private Enum eStatutCmdClient
        Commande = CEnumStatutCmd.Commande
        Livre = CEnumStatutCmd.Livre
    End Enum
End Class
