' Fills the detail tabs for the part identified by IDPN (vendors, RFQ, quotations, PO,
' requisitions and stock) and its comment tab. Each tab method asks the webPN service for a
' DataSet, passing a grid name and a DisplayAll flag where it takes one. Any SoapException is
' shown in an FRM_Erreur dialog, and the method then returns with its grid untouched. Exceptions
' of other types are not caught by the tab methods. After binding, the RFQ, quotation, PO and
' requisition grids go through AfficheCertifications, which puts an icon and a note on each row
' whose line id appears in the returned "Certifications" table.
Imports System.Windows.Forms
Imports SPM_Core.Constantes
Imports SPM_Core.Module1

''' <summary>
''' The detail tabs of the part (stock, vendors, RFQ, quotations, PO, requisitions), read with
''' the REQINFOS_* grids; the same code as in FRM_KitBuilderInfos.
''' </summary>
Partial Public Class FRM_RequisitionInfos

#Region "Affichage des infos détaillées d'une pièce"

#Region "Affichage du détail vendor"

    ''' <summary>
    ''' DisplayAll is passed straight to the service, and the vendor certificates it returns are
    ''' kept in m_dicCertifVendor. Unlike the other tabs, only the first table is bound, not the
    ''' whole DataSet.
    ''' </summary>
    Private Sub AfficheInfosVendors(Optional ByVal DisplayAll As Boolean = False)
        Dim DataSet As DataSet
        Try
            Dim Infos As TalvoVia.CPN.CInfosWithCertif = webPN.getInfosVendorsWithCertif(IDPN, "REQINFOS_VENDOR", Nothing, User.IDUser, DisplayAll)
            DataSet = Infos.dts
            m_dicCertifVendor = Infos.dic
        Catch ex As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingVendorInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_InfosPN"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
            Exit Sub
        End Try

        ' With no vendor rows the grid is emptied and the add entry is disabled. A non-empty
        ' result leaves the add entry as it was.
        If DataSet.Tables(0).Rows.Count > 0 Then
            FPS_VENDOR_Sheet1.DataSource = DataSet.Tables(0)
        Else
            FPS_VENDOR_Sheet1.RowCount = 0
            CTXMNU_VENDOR_ADD.Enabled = False
        End If

        DataSet = Nothing
    End Sub
#End Region

#Region "Affichage des infos RFQ"
    Private Sub AfficheInfosRFQ(Optional ByVal DisplayAll As Boolean = False)
        Dim DataSet As DataSet
        Try
            DataSet = webPN.getFrmInfosRFQ(IDPN, "REQINFOS_RFQ", Nothing, User.IDUser, DisplayAll)
            ' STATUT values are treated as resource keys and replaced in place by their localized
            ' text before binding. This happens only when the status column is visible.
            If FPS_COL_REQUISITION_RFQ_STATUS_VISIBLE Then
                For Indice As Integer = 0 To DataSet.Tables(0).Rows.Count - 1
                    DataSet.Tables(0).Rows(Indice).Item("STATUT") = ressource.GetString(CStr(DataSet.Tables(0).Rows(Indice).Item("STATUT")))
                Next
            End If
        Catch ex As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingRFQInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_InfosPN"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
            Exit Sub
        End Try
        ' With rows, the view entry is enabled only if it is visible, so a hidden entry stays
        ' disabled. With no rows, RowCount 0 clears the grid.
        If DataSet.Tables(0).Rows.Count > 0 Then
            FPS_RFQ_Sheet1.DataSource = DataSet
            If CTXMNU_RFQ_VIEW.Visible = True Then
                CTXMNU_RFQ_VIEW.Enabled = True
            End If
        Else
            FPS_RFQ_Sheet1.RowCount = 0
        End If
        ' This also runs when the grid is empty, where its row loop does nothing. It expects the
        ' DataSet to hold a "Certifications" table with an IDLGNDEVISFOUR column.
        AfficheCertifications(DataSet, FPS_RFQ_Sheet1, "TableRFQ", "IDLGNDEVISFOUR", FPS_COL_REQUISITION_RFQ_CERTIFICATION)
        DataSet = Nothing
    End Sub
#End Region

#Region "Affichage des infos Quotation"
    Private Sub AfficheInfosQuot(Optional ByVal DisplayAll As Boolean = False)
        Dim DataSet As DataSet
        Try
            DataSet = webPN.getFrmInfosQuot(IDPN, "REQINFOS_QUOT", Nothing, User.IDUser, DisplayAll)
            If FPS_COL_REQUISITION_QUOT_STATUS_VISIBLE Then
                For Indice As Integer = 0 To DataSet.Tables(0).Rows.Count - 1
                    DataSet.Tables(0).Rows(Indice).Item("STATUT") = ressource.GetString(CStr(DataSet.Tables(0).Rows(Indice).Item("STATUT")))
                Next
            End If


        Catch ex As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingQuotationInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_InfosPN"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
            Exit Sub
        End Try
        If DataSet.Tables(0).Rows.Count > 0 Then
            FPS_QUOTATION_Sheet1.DataSource = DataSet
            If CTXMNU_QUOT_VIEW.Visible = True Then
                CTXMNU_QUOT_VIEW.Enabled = True
            End If
        Else
            FPS_QUOTATION_Sheet1.RowCount = 0
        End If
        ' Quotation rows are matched to certifications on IDLGNDEVISCLIENT.
        AfficheCertifications(DataSet, FPS_QUOTATION_Sheet1, "TableQUOT", "IDLGNDEVISCLIENT", FPS_COL_REQUISITION_QUOT_CERTIFICATION)
        DataSet = Nothing
    End Sub
#End Region

#Region "Affichage des infos PO"
    Private Sub AfficheInfosPO(Optional ByVal DisplayAll As Boolean = False)
        Dim DataSet As DataSet
        Try
            DataSet = webPN.getFrmInfosPO(IDPN, "REQINFOS_PO", Nothing, User.IDUser, DisplayAll)
            If FPS_COL_REQUISITION_PO_STATUS_VISIBLE Then
                For Indice As Integer = 0 To DataSet.Tables(0).Rows.Count - 1
                    DataSet.Tables(0).Rows(Indice).Item("STATUT") = ressource.GetString(CStr(DataSet.Tables(0).Rows(Indice).Item("STATUT")))
                Next
            End If
        Catch ex As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingPOInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_InfosPN"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
            Exit Sub
        End Try
        If DataSet.Tables(0).Rows.Count > 0 Then
            FPS_PO_Sheet1.DataSource = DataSet
            If CTXMNU_PO_VIEW.Visible = True Then
                CTXMNU_PO_VIEW.Enabled = True
            End If
        Else
            FPS_PO_Sheet1.RowCount = 0
        End If
        ' Purchase order rows are matched to certifications on IDLGNCMDFOUR.
        AfficheCertifications(DataSet, FPS_PO_Sheet1, "TablePO", "IDLGNCMDFOUR", FPS_COL_REQUISITION_PO_CERTIFICATION)
        DataSet = Nothing
    End Sub
#End Region

#Region "Affichage des infos Requisition"
    Private Sub AfficheInfosReq(Optional ByVal DisplayAll As Boolean = False)
        Dim DataSet As DataSet
        Try
            DataSet = webPN.getFrmInfosReq(IDPN, "REQINFOS_REQ", Nothing, User.IDUser, DisplayAll)
            If FPS_COL_REQUISITION_REQ_STATUS_VISIBLE Then
                For Indice As Integer = 0 To DataSet.Tables(0).Rows.Count - 1
                    DataSet.Tables(0).Rows(Indice).Item("STATUT") = ressource.GetString(CStr(DataSet.Tables(0).Rows(Indice).Item("STATUT")))
                Next
            End If
        Catch ex As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_InfosPN"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
            Exit Sub
        End Try
        If DataSet.Tables(0).Rows.Count > 0 Then
            FPS_REQUISITION_Sheet1.DataSource = DataSet
            If CTXMNU_REQ_VIEW.Visible = True Then
                CTXMNU_REQ_VIEW.Enabled = True
            End If
        Else
            FPS_REQUISITION_Sheet1.RowCount = 0
        End If
        ' Requisition rows are matched to certifications on IDLGNCMDCLIENT.
        AfficheCertifications(DataSet, FPS_REQUISITION_Sheet1, "TableREQ", "IDLGNCMDCLIENT", FPS_COL_REQUISITION_REQ_CERTIFICATION)
        DataSet = Nothing
    End Sub
#End Region

#End Region


#Region "Affichage du stock"

    ''' <summary>
    ''' The stock of the part: one row per site (SITE table), with its stores as child rows
    ''' (DEPOT table, relation SiteDepots). The add entry stays disabled until a store line is
    ''' clicked (FPS_STOCK_CellClick), which is the line that it adds.
    ''' </summary>
    Private Sub AfficheInfosStock()
        ' The stock DataSet is expected to hold a SITE table; no display-all flag is passed here.
        Dim DataSet As DataSet
        Try
            DataSet = webPN.getInfosStock(IDPN)
        Catch ex As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingStockInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_InfosPN"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
            Exit Sub
        End Try
        ' A missing DataSet, a missing SITE table and an empty SITE table all lead to an emptied
        ' grid. DataMember is set before DataSource so the sheet binds to SITE rather than the
        ' first table.
        If DataSet IsNot Nothing AndAlso DataSet.Tables.Contains("SITE") AndAlso DataSet.Tables("SITE").Rows.Count > 0 Then
            FPS_STOCK_Sheet1.DataMember = "SITE"
            FPS_STOCK_Sheet1.DataSource = DataSet
            ' The add entry is disabled in both branches.
            CTXMNU_STOCK_ADD.Enabled = False
        Else
            FPS_STOCK_Sheet1.RowCount = 0
            CTXMNU_STOCK_ADD.Enabled = False
        End If
    End Sub

#End Region

	''' <summary>
	''' For each grid row, reads the Champ value from the sheet's data view and looks up the
	''' matching rows of the Certifications table, sorted on that same column. Rows with a match get
	''' a centered "Certif" image and a note listing the certification labels. Rows without a match
	''' are reset to a plain cell with no note, so icons left over from an earlier binding are
	''' removed.
	''' </summary>
	Private Sub AfficheCertifications(ByRef DataSet As DataSet, ByVal View As FarPoint.Win.Spread.SheetView, ByVal TableName As String, ByVal Champ As String, ByVal Colonne As Integer)
		Dim SearchView As DataView = Nothing
		Dim ResultatRecherche() As DataRowView
		For Indice As Integer = 0 To View.RowCount - 1
			' The view is rebuilt on every pass with the same table, filter and sort, so every
			' lookup runs against the same data.
			SearchView = New DataView(DataSet.Tables("Certifications"), "", Champ, DataViewRowState.CurrentRows)
			ResultatRecherche = SearchView.FindRows(View.GetDataView(False)(Indice).Row.Item(Champ))
			' FindRows returns an empty array when nothing matches, and its upper bound is then
			' -1.
			If ResultatRecherche.GetUpperBound(0) <> -1 Then
				Dim PictureCell As New FarPoint.Win.Spread.CellType.GeneralCellType
				PictureCell.BackgroundImage = New FarPoint.Win.Picture(CType(images.GetObject("Certif"), Image))
				PictureCell.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
				Dim builder As New Text.StringBuilder
				Dim Index As Integer
				' Joins the labels with CrLf and leaves no trailing break. With three matches A, B
				' and C, the loop appends "A" and "B", each followed by CrLf, and exits with Index
				' = 2; the next line then appends "C". With a single match the loop body never
				' runs, Index stays 0, and only that one label is written.
				For Index = 0 To ResultatRecherche.GetUpperBound(0) - 1
					builder.Append(ResultatRecherche(Index).Item("LIBELLE"))
					builder.Append(ControlChars.CrLf)
				Next
				builder.Append(ResultatRecherche(Index).Item("LIBELLE"))
				View.Cells(Indice, Colonne).CellType = PictureCell
				View.Cells(Indice, Colonne).Note = builder.ToString
			Else
				View.Cells(Indice, Colonne).CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
				View.Cells(Indice, Colonne).Note = Nothing
			End If

		Next
	End Sub

	''' <summary>
	''' Le commentaire du PN dans l'onglet commentaire, dont l'icône dit s'il y en a un.
	''' </summary>
	Private Sub miseAJourComment()
		' This catch takes any exception, not only SoapException. On failure RCT keeps its earlier
		' text.
		Try
			RCT.Text = webPN.getGeneralInfos(IDPN).Commentaire
		Catch ex As Exception
			Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
			FRM.ShowDialog()
			FRM.Dispose()
		End Try
		' The tab icon follows whatever text RCT holds after the call. An empty or missing comment
		' sets ImageIndex to -1, which shows no icon; otherwise the first image of the tab
		' control's image list is shown.
		TAB_COMMENT.ImageIndex = If(String.IsNullOrEmpty(RCT.Text), -1, 0)
	End Sub

End Class
