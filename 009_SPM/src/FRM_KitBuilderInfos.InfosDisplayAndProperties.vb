' Fills the part-information window's vendor, RFQ, quotation, PO and requisition grids from web
' service calls keyed on IDPN and the current user, and marks rows that carry certifications with
' an icon and a note. Each display routine fetches a DataSet and, when the status column is shown,
' swaps the STATUT codes for resource strings. It then binds the result to its sheet and, except
' for vendors, hands the set to AfficheCertifications, which needs a Certifications table in it.
' Properties set IDPN and related fields before display, events from a FRM_KitBuilderBak parent
' close the window, and open avoids showing two windows for one IDPN.
Imports System.Windows.Forms
Imports SPM_Core.Constantes
Imports SPM_Core.Module1

Partial Public Class FRM_KitBuilderInfos
    Inherits System.Windows.Forms.Form

#Region "Affichage des infos détaillées d'une pièce"

#Region "Affichage du détail vendor"

    ''' <summary>
    ''' DisplayAll is passed straight to the service. Only a SoapException is caught: it shows an
    ''' error dialog and leaves the grid as it was, while any other exception reaches the caller.
    ''' </summary>
    Private Sub AfficheInfosVendors(Optional ByVal DisplayAll As Boolean = False)
        Dim DataSet As DataSet
        Try
            DataSet = webPN.getInfosVendors(IDPN, "REQINFOS_VENDOR", Nothing, User.IDUser, DisplayAll)
        Catch ex As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingVendorInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_InfosPN"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
            Exit Sub
        End Try

        ' An empty result clears the sheet and disables adding a vendor; nothing in this routine
        ' turns that item back on, so it stays off even if a later call returns rows.
        If DataSet.Tables(0).Rows.Count > 0 Then
            ' Unlike the other grids, the vendor sheet binds to the first table rather than the
            ' whole DataSet, and it gets no certification markers.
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
            ' When the status column is shown, each row's STATUT code is overwritten in place by
            ' the resource string that uses the code as its key, so the grid shows translated
            ' text.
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
        If DataSet.Tables(0).Rows.Count > 0 Then
            FPS_RFQ_Sheet1.DataSource = DataSet
            ' The view menu item is enabled only if it is already visible, so hidden items stay
            ' disabled.
            If CTXMNU_RFQ_VIEW.Visible = True Then
                CTXMNU_RFQ_VIEW.Enabled = True
            End If
        Else
            FPS_RFQ_Sheet1.RowCount = 0
        End If
        ' Runs even when no rows came back; with RowCount at 0 the marking loop does nothing.
        AfficheCertifications(DataSet, FPS_RFQ_Sheet1, "TableRFQ", "IDLGNDEVISFOUR", FPS_COL_REQUISITION_RFQ_CERTIFICATION)
        DataSet = Nothing
    End Sub
#End Region

#Region "Affichage des infos Quotation"
    Private Sub AfficheInfosQuot(Optional ByVal DisplayAll As Boolean = False)
        Dim DataSet As DataSet
        Try
            DataSet = webPN.getFrmInfosQuot(IDPN, "REQINFOS_QUOT", Nothing, User.IDUser, DisplayAll)
            ' Same in-place status translation as for RFQ rows, driven by the quotation column's
            ' visibility.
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
        ' Quotation rows are matched to certifications through IDLGNDEVISCLIENT.
        AfficheCertifications(DataSet, FPS_QUOTATION_Sheet1, "TableQUOT", "IDLGNDEVISCLIENT", FPS_COL_REQUISITION_QUOT_CERTIFICATION)
        DataSet = Nothing
    End Sub
#End Region

#Region "Affichage des infos PO"
    Private Sub AfficheInfosPO(Optional ByVal DisplayAll As Boolean = False)
        Dim DataSet As DataSet
        Try
            DataSet = webPN.getFrmInfosPO(IDPN, "REQINFOS_PO", Nothing, User.IDUser, DisplayAll)
            ' Same in-place status translation, driven by the PO column's visibility.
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
        AfficheCertifications(DataSet, FPS_PO_Sheet1, "TablePO", "IDLGNCMDFOUR", FPS_COL_REQUISITION_PO_CERTIFICATION)
        DataSet = Nothing
    End Sub
#End Region

#Region "Affichage des infos Requisition"
    Private Sub AfficheInfosReq(Optional ByVal DisplayAll As Boolean = False)
        Dim DataSet As DataSet
        Try
            DataSet = webPN.getFrmInfosReq(IDPN, "REQINFOS_REQ", Nothing, User.IDUser, DisplayAll)
            ' Same in-place status translation, driven by the requisition column's visibility.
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
        AfficheCertifications(DataSet, FPS_REQUISITION_Sheet1, "TableREQ", "IDLGNCMDCLIENT", FPS_COL_REQUISITION_REQ_CERTIFICATION)
        DataSet = Nothing
    End Sub
#End Region

#End Region

#Region "Evènements sur fenêtre parent"
    ''' <summary>
    ''' Any change of the parent's opening mode closes this window rather than refreshing it.
    ''' </summary>
    Private Sub FenParent_ModeOuvertureChanged() Handles FenParentRequisition.ModeOuvertureChanged
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes only when the part removed in the parent is the one shown here.
    ''' </summary>
    Private Sub FenParent_FermerFRMReqInfos(ByVal IDPNSupprime As Integer) Handles FenParentRequisition.FermerFRMReqInfos
        If IDPN = IDPNSupprime Then Me.Close()
    End Sub
#End Region

	''' <summary>
	''' For each row of View, finds rows of the DataSet's Certifications table whose Champ value
	''' equals the bound row's Champ value. On a match, cell Colonne gets a centred certification
	''' icon and a note listing each LIBELLE on its own line. Otherwise the cell is reset to a plain
	''' type and its note cleared, so markers from an earlier binding disappear. DataSet must hold a
	''' Certifications table, and each bound row must have a Champ column.
	''' </summary>
	Private Sub AfficheCertifications(ByRef DataSet As DataSet, ByVal View As FarPoint.Win.Spread.SheetView, ByVal TableName As String, ByVal Champ As String, ByVal Colonne As Integer)
		Dim SearchView As DataView = Nothing
		Dim ResultatRecherche() As DataRowView
		For Indice As Integer = 0 To View.RowCount - 1
			' The view is sorted on Champ because FindRows searches by the sort key.
			SearchView = New DataView(DataSet.Tables("Certifications"), "", Champ, DataViewRowState.CurrentRows)
			ResultatRecherche = SearchView.FindRows(View.GetDataView(False)(Indice).Row.Item(Champ))
			' GetUpperBound returns -1 for an empty result, meaning this row has no certification.
			If ResultatRecherche.GetUpperBound(0) <> -1 Then
				Dim PictureCell As New FarPoint.Win.Spread.CellType.GeneralCellType
				PictureCell.BackgroundImage = New FarPoint.Win.Picture(CType(images.GetObject("Certif"), Image))
				PictureCell.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
				Dim builder As New Text.StringBuilder
				Dim Index As Integer
				' Joins all but the last label with CrLf, and after the loop Index equals the
				' upper bound, so the next line adds the last label without a trailing break. With
				' three matches the loop adds labels 0 and 1 and Index ends at 2; with one match
				' the loop is skipped and Index stays 0.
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
	''' Applies AjouteIcones with MenuExtender1 to each of the six grid context menus.
	''' </summary>
	Private Sub AfficheIcones()
		AjouteIcones(CTXMNU_STOCK, MenuExtender1)
		AjouteIcones(CTXMNU_VENDOR, MenuExtender1)
		AjouteIcones(CTXMNU_RFQ, MenuExtender1)
		AjouteIcones(CTXMNU_REQ, MenuExtender1)
		AjouteIcones(CTXMNU_QUOT, MenuExtender1)
		AjouteIcones(CTXMNU_PO, MenuExtender1)
	End Sub

#Region "Propriétés"
	''' <summary>
	''' Supplies the IDPN that every display routine sends to the service and that open compares
	''' between windows, so it must be set before the window is shown.
	''' </summary>
	Public WriteOnly Property SetIDPN() As Integer
		Set(ByVal Value As Integer)
			IDPN = Value
		End Set
	End Property

	Public WriteOnly Property SetLibellePN() As String
		Set(ByVal Value As String)
			LibellePN = Value
		End Set
	End Property

	Public WriteOnly Property SetNumberReq() As String
		Set(ByVal Value As String)
			NumberReq = Value
		End Set
	End Property

	''' <summary>
	''' Only a FRM_KitBuilderBak parent is stored. Assigning FenParentRequisition hooks up the
	''' Handles-based handlers above, while any other form type leaves the field untouched and so
	''' hooks up nothing.
	''' </summary>
	Public WriteOnly Property FenetreParent() As Form
		Set(ByVal Value As Form)
			If TypeOf (Value) Is FRM_KitBuilderBak Then
				FenParentRequisition = CType(Value, FRM_KitBuilderBak)
			End If
		End Set
	End Property
	Public WriteOnly Property SetInterSite() As Boolean
		Set(ByVal value As Boolean)
			InterSite = value
		End Set
	End Property

	Public Property Mode() As Integer
		Get
			Return ModeOuverture
		End Get
		Set(ByVal Valeur As Integer)
			ModeOuverture = Valeur
		End Set
	End Property

	Public Property IndexLigneSpread() As Integer
		Get
			Return IndexPN
		End Get
		Set(ByVal Valeur As Integer)
			IndexPN = Valeur
		End Set
	End Property

	Public Property IndexSheetView() As Integer
		Get
			Return IndexSV
		End Get
		Set(ByVal Valeur As Integer)
			IndexSV = Valeur
		End Set
	End Property

    ''' <summary>
    ''' Returns the InfosPN list itself, not a copy, so callers that change it change the form's
    ''' list.
    ''' </summary>
    Public ReadOnly Property GetInfosPN() As ArrayList
        Get
            Return InfosPN
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Shows this window, or, when another FRM_KitBuilderInfos window already shows the same record, brings that one
    ''' forward, disposes this one and returns False. MdiParent must be set first.
    ''' </summary>
    Public Function open() As Boolean
        For Each MDIchild As Form In Me.MdiParent.MdiChildren
            If TypeOf MDIchild Is FRM_KitBuilderInfos AndAlso MDIchild IsNot Me Then
                Dim fen As FRM_KitBuilderInfos = CType(MDIchild, FRM_KitBuilderInfos)
                ' Windows with an IDPN of zero or less are never merged with one another.
                If IDPN > 0 AndAlso fen.IDPN = Me.IDPN Then
                    ' This window is disposed before the existing one is activated, so callers
                    ' must not use it after a False result.
                    Me.Dispose()
                    fen.Activate()
                    If fen.WindowState = FormWindowState.Minimized Then fen.WindowState = FormWindowState.Normal
                    Return False
                End If
            End If
        Next
        Me.Show()
        Return True
    End Function

End Class
