' Fills and reads the purchase order screen: it loads the PO's invoices, copies the form controls
' into the shared PO object, and fetches general and vendor data from the web services into the
' PO, Fournisseur and InterSite fields. It also manages the FPS_PO spread. AjouteSheetView adds
' extra sheets formatted like the main one, and SupprimerKit removes the extra sheet named after a
' kit line's PN. AfficheNumeroItem numbers the rows in the row headers and folds split-line
' quantities into the row above them. GetGeneralInfos replaces PO entirely, so anything written
' into the old object before that call is lost. Web service failures are shown in an FRM_Erreur
' dialog rather than rethrown.
Imports TalvoVia.webPO
Imports TalvoVia.webRequest
Imports TalvoVia.webReception
Imports TalvoVia.webCurrency
Imports TalvoVia.webStockLevel
Imports TalvoVia.webVendor
Imports TalvoVia.webPackage
Imports TalvoVia.webNomenclatureClient
Imports TalvoVia.webPhysicalInventory
Imports TalvoVia.webPhysicalInventoryConfig
Imports TalvoVia.webInventory
Imports System.Web.Services.Protocols

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl

    'Etat indiquant si le Purchase Order est InterSite

    'Fournisseur lié au Purchase Order affiché

    'Colonnes du spread pour lesquels la valeur de la première ligne doit être répercutée sur les lignes identiques

    ''' <summary>
    ''' Affiche les Invoices liés au PO.
    ''' </summary>
    ''' <remarks>
    ''' FPS_PO_INVOICE doit être initialisé avec la SheetView.
    ''' </remarks>
    Private Sub AfficheInvoice()

        ' CBool turns a zero IDPO into False, so nothing is loaded for a PO that has no id.
        If CBool(PO.IDPO) Then

            Try

                Dim Ds As DataSet = webPO.getInfosInvoice(PO.IDPO)

                ' The table is bound first and then edited in place, so the loop below rewrites
                ' the STATUT values of the same table the invoice grid shows.
                FPS_PO_INVOICE_Sheet1.DataSource = Ds.Tables(0)

                If FPS_COL_PO_INVOICE_STATUS_VISIBLE Then
                    'Traduction de la colonne statut
                    For i As Integer = 0 To Ds.Tables(0).Rows.Count - 1
                        ' Each stored STATUT value is used as a resource key, and the cell is
                        ' overwritten with the text found for that key.
                        Ds.Tables(0).Rows(i).Item("STATUT") = ressource.GetString(CType(Ds.Tables(0).Rows(i).Item("STATUT"), String))
                    Next
                End If

            Catch ex As Exception

                ' Any failure during the call, the binding or the translation ends here, and the
                ' grid keeps whatever state it had reached when the exception occurred.
                Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Erreur.ShowDialog()
                FRM_Erreur.Dispose()

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Initialise la classe contenant les informations d'enregistrement
    ''' du PO avec les infos du CTab
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MiseAJourClassePO()

        ' An empty number box leaves PO.Numero unchanged, so a number already held by the PO
        ' object is not wiped by a blank field.
        If Not TBX_NUMBER.Text = "" Then
            PO.Numero = TBX_NUMBER.Text
        End If
        PO.Commentaire = RTB_COMMENT.Text
        PO.DateCmd = DTP_DATE.Value
        ' Unchecked date pickers store Nothing. AfficheNumeroItem tests DateLimite against Nothing
        ' before doing any overdue colouring.
        If DTP_DUEDATE.Checked Then
            PO.DateEcheance = DTP_DUEDATE.Value
        Else
            PO.DateEcheance = Nothing
        End If
        If DTP_DEADLINE.Checked Then
            PO.DateLimite = DTP_DEADLINE.Value
        Else
            PO.DateLimite = Nothing
        End If
        'Date à clôturer avant
        If CHB_CLOSEDATE.Checked Then
            PO.DateACloturerAvant = DTP_TOCLOSEBEFORE.Value
        Else
            PO.DateACloturerAvant = Nothing
        End If
        PO.Operateur = TBX_USER.Text
        PO.RefFournisseur = TBX_VENDOR_REF.Text
        PO.AccuseReception = CHB_ACKNOWLEDGEMENT.Checked
        ' DateAccRece is written only when acknowledgement is checked; otherwise the value already
        ' in PO is kept.
        If PO.AccuseReception Then
            PO.DateAccRece = DTP_ACKRECEIPT.Value
        End If
        ' Priority, currency, site and forwarding account treat index -1 (no selection) as empty.
        ' Payment delay, payment mode and VAT instead treat index 0 as empty, and in both cases 0
        ' is stored as the id.
        If Not CBX_PRIORITYLEVEL.SelectedIndex = -1 Then
            PO.IDCriticite = CBX_PRIORITYLEVEL.SelectedValue
        Else
            PO.IDCriticite = 0
        End If
        If Not CBX_PAYMENT_DELAY.SelectedIndex = 0 Then
            PO.IDDelaisPaiement = CBX_PAYMENT_DELAY.SelectedValue
        Else
            PO.IDDelaisPaiement = 0
        End If
        If Not CBX_CURRENCY.SelectedIndex = -1 Then
            PO.IDDevise = CBX_CURRENCY.SelectedValue
        Else
            PO.IDDevise = 0
        End If
        If Not CBX_PAYMENT_MODE.SelectedIndex = 0 Then
            PO.IDModePaiement = CBX_PAYMENT_MODE.SelectedValue
        Else
            PO.IDModePaiement = 0
        End If
        If Not CBX_SITE.SelectedIndex = -1 Then
            PO.IDSite = CBX_SITE.SelectedValue
        Else
            PO.IDSite = 0
        End If
        If Not CBX_VAT.SelectedIndex = 0 Then
            PO.IDTVA = CBX_VAT.SelectedValue
        Else
            PO.IDTVA = 0
        End If
        If Not CBX_FORWARDING_AGENT_ACCOUNT.SelectedIndex = -1 Then
            ' The combo index is used as a position in PO.Transitaire.Comptes, so the combo items
            ' must be in the same order as that list. With no selection, the account id is reset
            ' only when a Transitaire exists.
            PO.Transitaire.IDCompte = PO.Transitaire.Comptes(CBX_FORWARDING_AGENT_ACCOUNT.SelectedIndex).IDCompte
        ElseIf PO.Transitaire IsNot Nothing Then
            PO.Transitaire.IDCompte = 0
        End If

        checkQtys()

    End Sub


    ''' <summary>
    ''' Creates a sheet named Name and gives it the column formatting, combo columns, operation mode
    ''' and selection settings of the main PO sheet. It returns the new sheet's index; SupprimerKit
    ''' later finds kit sheets by this name.
    ''' </summary>
    Private Function AjouteSheetView(ByVal Name As String) As Integer

        Dim Index As Integer
        Dim SheetView As New FarPoint.Win.Spread.SheetView(Name)
        Index = FPS_PO.Sheets.Add(SheetView)
        MiseEnFormeSpreadPO(FPS_PO.Sheets(Index))
        InitComboSpread(FPS_PO.Sheets(Index))
        FPS_PO.Sheets(Index).OperationMode = FPS_PO_Sheet1.OperationMode
        FPS_PO.Sheets(Index).SelectionPolicy = FPS_PO_Sheet1.SelectionPolicy
        FPS_PO.Sheets(Index).SelectionUnit = FPS_PO_Sheet1.SelectionUnit
        Return Index

    End Function

    Private Sub SupprimerKit(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal indexLigne As Integer)
        'Suppression du kit
        If SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_KIT).Value = True Then
            ' Only sheets from index 2 onward are searched, so the first two sheets are never
            ' removed here. With two or fewer sheets there is nothing to look at.
            If FPS_PO.Sheets.Count > 2 Then
                For i As Integer = 2 To FPS_PO.Sheets.Count - 1
                    If FPS_PO.Sheets(i).SheetName = SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_PN).Value Then
                        ' The whole sheet is selected before RemovePNPO runs on it, and the sheet
                        ' is removed only after that call returns. Only the first sheet whose name
                        ' matches the row's PN is removed.
                        FPS_PO.Sheets(i).AddSelection(0, 0, FPS_PO.Sheets(i).RowCount, FPS_PO.Sheets(i).ColumnCount)
                        RemovePNPO(FPS_PO.Sheets(i), False)
                        FPS_PO.Sheets.RemoveAt(i)
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>Initialise la priorité des lignes du PO au niveau de la zone de texte en haut du formulaire
    ''' </summary>
    ''' <param name="indexDepart">Index de début de l'initialisation des lignes</param>
    ''' <remarks></remarks>
    Private Sub InitDefautLignePO(ByVal indexDepart As Integer)
        'Initialisation des priorités
        For i As Integer = indexDepart To PO.Lignes.GetUpperBound(0)
            ' Every line from indexDepart to the end of PO.Lignes gets priority 1. An indexDepart
            ' past the upper bound makes the loop do nothing.
            PO.Lignes(i).Priorite = 1
        Next
    End Sub

    ''' <summary>
    ''' Walks all rows once and writes item labels into the row headers. A main line takes a new
    ''' number only when its IDPN or IDCOND differs from the previous main line. Alternate lines are
    ''' counted as "ALT n" and restart after each main line. Example: main A, alt X, alt X, alt Y,
    ''' main A, main B gives 1, ALT 1, ALT 1, ALT 2, 1, 2.
    ''' </summary>
    Private Sub AfficheNumeroItem(ByRef SheetView As FarPoint.Win.Spread.SheetView)

        Dim PlusieursSousLigne As Boolean
        Dim NombreItemPrincipale As Integer = 0
        Dim NombreItemInterChange As Integer = 0
        Dim DerniereLignePrincipale As Integer = -1
        Dim DerniereLigneInterchange As Integer = -1
        Dim derniereLigneSplit As Integer = -1
        Dim Qty As Decimal
        Dim QtyReceived As Decimal
        Dim TAB_PRIORITE As New ArrayList
        Dim DerniereLigne As Integer = -1

        For i As Integer = 0 To SheetView.RowCount - 1

            ' Rows that are neither main nor alternate lines keep their header untouched.
            If LignePrincipale(i, SheetView) Then

                NombreItemInterChange = 0
                If DerniereLignePrincipale <> -1 Then
                    If SheetView.Cells(DerniereLignePrincipale, SAVE_FPS_COL_PO_PN_IDPN).Value <> SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Or SheetView.Cells(DerniereLignePrincipale, SAVE_FPS_COL_PO_PN_IDCOND).Value <> SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDCOND).Value Then
                        NombreItemPrincipale += 1
                    End If
                Else
                    NombreItemPrincipale += 1
                End If

                ' An existing button header only has its text changed; getRowHeader is used only
                ' when the header is not yet a button.
                If TypeOf SheetView.RowHeader.Cells(i, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType Then
                    CType(SheetView.RowHeader.Cells(i, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Text = CStr(NombreItemPrincipale)
                Else
                    SheetView.RowHeader.Cells(i, 0).CellType = getRowHeader(CStr(NombreItemPrincipale), Nothing)
                End If
                SheetView.RowHeader.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                DerniereLignePrincipale = i
                DerniereLigneInterchange = -1

            ElseIf LigneInterchange(i, SheetView) Then

                If DerniereLigneInterchange <> -1 Then
                    If SheetView.Cells(DerniereLigneInterchange, SAVE_FPS_COL_PO_PN_IDPN).Value <> SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Or SheetView.Cells(DerniereLigneInterchange, SAVE_FPS_COL_PO_PN_IDCOND).Value <> SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDCOND).Value Then
                        NombreItemInterChange += 1
                    End If
                Else
                    NombreItemInterChange += 1
                End If

                If TypeOf SheetView.RowHeader.Cells(i, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType Then
                    CType(SheetView.RowHeader.Cells(i, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Text = "ALT " & CStr(NombreItemInterChange)
                Else
                    SheetView.RowHeader.Cells(i, 0).CellType = getRowHeader("ALT " & CStr(NombreItemInterChange), Nothing)
                End If
                SheetView.RowHeader.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                DerniereLigneInterchange = i

            End If

            ' A run of consecutive split rows is summed into the row just before the run. Example:
            ' row 3 followed by split rows 4 and 5 with quantities 2 and 3, received 2 and 1,
            ' gives row 3 quantity 5 and received 3.
            If LigneSplit(i, SheetView) Then
                If Not PlusieursSousLigne Then
                    derniereLigneSplit = i - 1
                    PlusieursSousLigne = True
                End If
                Qty += SheetView.Cells(i, SAVE_FPS_COL_PO_PN_QTY).Value
                QtyReceived += SheetView.Cells(i, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value

                ' A run that reaches the last row has no following row to trigger the write, so
                ' its totals are written here instead.
                If i = SheetView.RowCount - 1 Then
                    ' The total writes are made with ChargementEnCours set to True, and it is set
                    ' back to False right after.
                    ChargementEnCours = True
                    SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTY).Value = Qty
                    SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = QtyReceived
                    ' Fully received totals turn green, or black when the received total is 0. A
                    ' past DateLimite with quantity still short turns red. Any other case leaves
                    ' the colour as it was.
                    If QtyReceived >= Qty Then
                        If SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = 0 Then
                            SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTYRECEIVED).ForeColor = Color.Black
                        Else
                            SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTYRECEIVED).ForeColor = Color.Green
                        End If
                    End If
                    If Not PO.DateLimite = Nothing AndAlso PO.DateLimite < Now AndAlso QtyReceived < Qty Then
                        SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTYRECEIVED).ForeColor = Color.Red
                    End If
                    ChargementEnCours = False
                End If
            ElseIf Not LigneSplit(i, SheetView) And PlusieursSousLigne Then

                ChargementEnCours = True
                SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTY).Value = Qty
                SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = QtyReceived
                If QtyReceived >= Qty Then
                    If SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = 0 Then
                        SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTYRECEIVED).ForeColor = Color.Black
                    Else
                        SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTYRECEIVED).ForeColor = Color.Green
                    End If
                Else
                End If
                If Not PO.DateLimite = Nothing AndAlso PO.DateLimite < Now And QtyReceived < Qty Then
                    SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTYRECEIVED).ForeColor = Color.Red
                Else
                End If
                ChargementEnCours = False
                PlusieursSousLigne = False
                derniereLigneSplit = -1
                ' Nothing assigned to a Decimal gives 0, so the sums restart from zero.
                Qty = Nothing
                QtyReceived = Nothing
            End If
        Next

    End Sub

    Private Sub GetGeneralInfos()

        'Récupération des informations générals du PO
        Try
            ' The whole PO object is replaced by the server's copy for the current IDPO, so any
            ' unsaved values in the previous object are dropped.
            PO = webPO.getGeneralInfos(PO.IDPO, "PO_PN", User.IDUser)

            'Traçage
            Dim LD As CLastDocumentsManager = CLastDocumentsManager.getInstance()
            ' The PO number is recorded in the recent-documents list before InterSite is copied
            ' from the loaded PO.
            LD.addDocuments(PO.Numero, TypeDocument.PO)
            'Récupération de InterSitePO

            InterSite = PO.m_intersite
        Catch ex As SoapException
            ' Only SoapException is caught here; any other exception goes back to the caller, and
            ' PO keeps its earlier value if the call itself failed.
            Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingPOInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Erreur.ShowDialog()
            FRM_Erreur.Dispose()
        End Try

    End Sub

    Private Sub GetVendorInfos(Optional ByVal prevent As Boolean = False)

        'Récupération du vendor
        If CInt(PO.IDFournisseur) Then
            Try

                Fournisseur = webVendor.getInfosDiversFournisseur(PO.IDFournisseur)
                ' The reliability message appears only when the caller passes prevent = True and
                ' the vendor has a Prevention value, which replaces each "%" in the message text.
                If Not Fournisseur.Prevention = Nothing AndAlso prevent Then
                    MessageBox.Show(ressource.GetString("Message_VendorReliability").Replace("%", Fournisseur.Prevention), ressource.GetString("Title_PO"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Erreur.ShowDialog()
                FRM_Erreur.Dispose()
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Gives a PO sheet its combo columns: the lead-time unit (days, weeks, months, years, as
    ''' lengths in days) and the incoterm. The combo objects are built once and shared by all
    ''' sheets.
    ''' </summary>
    Private Sub InitComboSpread(ByVal SheetView As FarPoint.Win.Spread.SheetView)
        ' The lead-time unit items carry their length in days as the value: 1, 7, 30 and 365.
        If ComboSpreadPOLeadTimeUnit Is Nothing Then
            Dim aList As New ArrayList
            aList.AddRange({New ListItem(ressource.GetString("Various_Days"), 1), _
                            New ListItem(ressource.GetString("Various_Weeks"), 7), _
                            New ListItem(ressource.GetString("Various_Months"), 30), _
                            New ListItem(ressource.GetString("Various_Years"), 365)})
            ComboSpreadPOLeadTimeUnit = New CSpreadCombo(aList, 1)
        End If
        If ComboSpreadPOIncoterm Is Nothing Then
            ' If fetching the incoterms fails, the field stays Nothing, so the next call tries
            ' again.
            Try
                ComboSpreadPOIncoterm = New CSpreadCombo(webGeneralData.getListe(RSGeneralData.TypeParametre.INCOTERM), -1)
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingIncotermsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_IncotermsList"), FRM_Erreur.MessageErreurIcone.Error)
                ErrorForm.ShowDialog()
                ErrorForm.Dispose()
            End Try
        End If
        SheetView.Columns(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).CellType = ComboSpreadPOLeadTimeUnit
        ' A sheet initialised while the incoterm list is unavailable gets no combo in that column,
        ' and a later successful fetch does not add one to it.
        If ComboSpreadPOIncoterm IsNot Nothing Then SheetView.Columns(SAVE_FPS_COL_PO_PN_INCOTERM).CellType = ComboSpreadPOIncoterm
    End Sub
End Class
