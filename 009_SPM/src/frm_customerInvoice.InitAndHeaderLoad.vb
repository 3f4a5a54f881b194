' Prepares the customer invoice form and loads its header. Lookup combos are filled from web
' services and the local cache, and context menus are shown or hidden from the user's rights
' tables. Compulsory header fields are checked, the invoice is fetched, and its orders and
' compensation settings are displayed. The methods share the Facture object: GetGeneralInfos
' replaces it, InitCombos reads its IDFacture, and the display routines read its arrays, so the
' invoice ID must be set before these run. A SoapException in a load step is shown in an
' FRM_Erreur dialog and then swallowed, so the steps after it still run with whatever data is
' present.
Imports TalvoVia
Imports SPM_Core

Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    ''' <summary>
    ''' Each list is loaded in its own Try block, so a SoapException on one list shows its dialog
    ''' and the next list is still filled. Only SoapException is caught here; any other exception
    ''' leaves the method. The sites list depends on User.IDUser and Facture.IDFacture, so Facture
    ''' must already exist.
    ''' </summary>
    Private Sub InitCombos()
        Dim dtsTemp As New DataSet
        Dim strText As String

        '---- Remplissage de la combo-box sites ----
        Try
            ' DisplayMember and ValueMember are set before DataSource, so the binding uses the
            ' named columns as soon as the table is attached.
            dtsTemp = webCustomerInvoice.getListeSites(User.IDUser, Facture.IDFacture)
            CBX_SITE.DisplayMember = "NOM"
            CBX_SITE.ValueMember = "IDTIERS"
            CBX_SITE.DataSource = dtsTemp.Tables(0)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErreurBox As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), ex.Message & vbCr & ex.StackTrace, _
                                            ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurBox.ShowDialog()
            ErreurBox.Dispose()
        End Try

        '---- Remplissage de la combo-box devises ----
        Try
            dtsTemp = DonneesStandard.getListeCacheSimple(RSCache.TypeCacheSimple.DEVISE)
            ' Currency columns are chosen by position: column 0 is the value and column 1 is the
            ' displayed text, whatever their names.
            CBX_CURRENCY.DisplayMember = dtsTemp.Tables(0).Columns.Item(1).ColumnName
            CBX_CURRENCY.ValueMember = dtsTemp.Tables(0).Columns.Item(0).ColumnName
            CBX_CURRENCY.DataSource = dtsTemp.Tables(0)

            '### SPREAD ###
            ComboSpreadCurrency = New CSpreadCombo(dtsTemp.Copy, -1)

        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErreurBox As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), ex.Message & vbCr & ex.StackTrace, _
                                            ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurBox.ShowDialog()
            ErreurBox.Dispose()
        End Try

        '---- Remplissage de la combo-box TVA ----
        Try
            dtsTemp = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.TVA)
            CBX_VAT.DisplayMember = "Libelle"
            CBX_VAT.ValueMember = "ID"
            ' Selecting index 0 needs the structure built by FillStructureCombo to hold at least
            ' one item; otherwise the ComboBox throws ArgumentOutOfRangeException, which this
            ' Catch does not handle.
            CBX_VAT.DataSource = FillStructureCombo("ID", "LIBELLE", dtsTemp.Tables(0))
            CBX_VAT.SelectedIndex = 0
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErreurBox As New FRM_Erreur(ressource.GetString("Error_GettingVATList"), ex.Message & vbCr & ex.StackTrace, _
                                            ressource.GetString("Title_VATList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurBox.ShowDialog()
            ErreurBox.Dispose()
        End Try

        '---- Remplissage de la combo modes de paiement ----
        Try
            dtsTemp = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.MODE_PAIEMENT)
            CBX_PAYMENTMODE.DisplayMember = "Libelle"
            CBX_PAYMENTMODE.ValueMember = "ID"
            CBX_PAYMENTMODE.DataSource = FillStructureCombo("ID", "LIBELLE", dtsTemp.Tables(0))
            CBX_PAYMENTMODE.SelectedIndex = 0
            '### SPREAD ###
            ComboSpreadPaymentMode = New CSpreadCombo(dtsTemp.Copy, -1)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErreurBox As New FRM_Erreur(ressource.GetString("Error_GettingModesPaymentList"), ex.Message & vbCr & ex.StackTrace, _
                                            ressource.GetString("Title_ModesPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurBox.ShowDialog()
            ErreurBox.Dispose()
        End Try

        '---- Remplissage de la combo délai de paiement ----
        Try
            dtsTemp = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.DELAI_PAIEMENT)
            CBX_DELAY_PAYMENT.DisplayMember = "Libelle"
            CBX_DELAY_PAYMENT.ValueMember = "ID"
            CBX_DELAY_PAYMENT.DataSource = FillStructureCombo("ID", "LIBELLE", dtsTemp.Tables(0))
            CBX_DELAY_PAYMENT.SelectedIndex = 0
            '### SPREAD ###
            ComboSpreadPaymentDelay = New CSpreadCombo(dtsTemp.Copy, -1)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErreurBox As New FRM_Erreur(ressource.GetString("Error_GettingDelaysPaymentList"), ex.Message & vbCr & ex.StackTrace, _
                                            ressource.GetString("Title_DelaysPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurBox.ShowDialog()
            ErreurBox.Dispose()
        End Try

        '### SPREAD ###
        '---- Remplissage des statuts ----
        Try
            ' Statuses are requested with the code "FAC" and feed only the grid combo, with no
            ' form combo; the dataset is passed without a copy.
            dtsTemp = webGeneralData.getListeStatus("FAC")
            ComboSpreadStatus = New CSpreadCombo(dtsTemp, -1)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErreurBox As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), ex.Message & vbCr & ex.StackTrace, _
                                            ressource.GetString("Title_StatusList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurBox.ShowDialog()
            ErreurBox.Dispose()
        End Try

        ' -- Remplissage de la combo pour option lors du calcul de la facture--
        strText = ressource.GetString("Option_ExchangeRateDateAsQuotation") ' date de la cote
        ' The order of these two Add calls fixes the meaning of the index: 0 is the quotation date
        ' and 1 is the invoice date. Index 0 is the default.
        CBX_OPTIONEXCHANGERATEDATE.Items.Add(strText)
        strText = ressource.GetString("Option_ExchangeRateDateAsInvoice") ' date de la facturation client
        CBX_OPTIONEXCHANGERATEDATE.Items.Add(strText)
        CBX_OPTIONEXCHANGERATEDATE.SelectedIndex = 0

    End Sub

    ' retourne si le numdoc doit etre éditable en fonction du mode d'ouverture de l'interface
    Private Function isNumdocHasToBeEditable() As Boolean
        ' The result stays False unless the form is in Modif mode for an invoice rather than a
        ' credit note, so creation mode and credit notes both return False.
        Dim res As Boolean

        ' ajouté le 01/09/2009 : pour empecher de changer le numdoc en mode modif
        ' si on est en mode modif
        If (Me.m_ModeOuverture = SPM_Core.Module1.ModeOuverture.Modif) Then
            ' In Modif mode, a number is editable only when its length differs from the length the
            ' site's numbering would generate.
            If (Me.m_flagCN = False) Then
                ' ici on traite le cas facture
                Dim numdoc As RSCustomerInvoice.CInvoiceNumDoc = webCustomerInvoice.getRacineNumdoc(Me.CBX_SITE.SelectedValue, False, 0)
                ' Example: root "FA" with nbDigit 5 gives 7. "FA00012" (7 characters) returns
                ' False, so it is locked; "FA12" returns True.
                If (numdoc.nbDigit + numdoc.racine.Length = Me.TBX_NUMBER.Text.Length) Then
                    res = False
                Else
                    res = True
                End If
            End If
        End If

        Return res
    End Function

    ''' <summary>
    ''' Rights come from two tables. A row in CATEGORIES, matched by label, gives the MODIFIER or
    ''' CONSULTER flags and an IDDROITACCES key. Rows in DROITS whose IDCATEGORIE equals that key
    ''' carry finer rights. A menu keeps its designer visibility when no matching row exists.
    ''' </summary>
    Private Sub InitMenus()
        Dim intCount As Integer
        Dim intAcces As Integer
        Dim NoDroit As Object
        Dim intCount2 As Integer
        Dim intNbEnreg2 As Integer
        Dim intCount3 As Integer
        Dim intNbEnreg3 As Integer
        Dim intCount4 As Integer
        Dim intNbEnreg4 As Integer

        '---- Recherche des droits sur la catégorie facture client ----
        For intCount = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            ' Categories are matched by label text; Exit For keeps only the first matching row.
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount)("LIBELLE") = "Category_CustomerInvoice" Then
                '---- Mise à jour des menus contextuels ----
                CTXMNU_INVOICE_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount)("MODIFIER")
                CTXMNU_INVOICE_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount)("MODIFIER")
                CTXMNU_ORDER_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount)("MODIFIER")
                CTXMNU_ORDER_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount)("MODIFIER")
                CTXMNU_COMMENT_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount)("MODIFIER")

                '---- Sauvegarde du numéro de catégorie ----
                intAcces = CType(DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount)("IDDROITACCES"), Integer)
                Exit For
            End If
        Next

        '---- Recherche des droits de la catégorie facture client ----
        intNbEnreg2 = DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
        For intCount2 = 0 To intNbEnreg2
            ' There is no Exit For here, so every matching right is applied, and a later row with
            ' the same label overrides an earlier one.
            If DroitsUtilisateur.Tables("DROITS").Rows(intCount2)("IDCATEGORIE") = intAcces Then
                NoDroit = DroitsUtilisateur.Tables("DROITS").Rows(intCount2)("LIBELLE")

                '---- Mise à jour des menus contextuels ----
                Select Case NoDroit
                    Case "Right_Cost"
                        CTXMNU_COSTS_ADD.Visible = DroitsUtilisateur.Tables("DROITS").Rows(intCount2)("MODIFIER")
                        CTXMNU_COSTS_REMOVE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(intCount2)("MODIFIER")
                    Case "Right_Payment"
                        CTXMNU_PAYMENT_ADD.Visible = DroitsUtilisateur.Tables("DROITS").Rows(intCount2)("MODIFIER")
                        CTXMNU_PAYMENT_REMOVE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(intCount2)("MODIFIER")
                End Select

            End If
        Next


        '---- Recherche des droits sur la catégorie PN ----
        intNbEnreg3 = DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
        For intCount3 = 0 To intNbEnreg3
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount3)("LIBELLE") = "Category_PN" Then
                '---- Mise à jour des menus contextuels ----
                CTXMNU_INVOICE_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount3)("CONSULTER")

                Exit For
            End If
        Next

        '---- Recherche des droits sur la catégorie réception ----
        intNbEnreg4 = DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
        For intCount4 = 0 To intNbEnreg4
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount4)("LIBELLE") = "Category_Receipt" Then
                '---- Mise à jour des menus contextuels ----
                CTXMNU_ORDER_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(intCount4)("CONSULTER")

                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Each of the five context menus is passed to AjouteIcones with the same MenuExtender1
    ''' instance.
    ''' </summary>
    Private Sub AfficheIcones()

        'Affichage des icones du menu contextuel "Invoice"
        AjouteIcones(CTXMNU_INVOICE, MenuExtender1)

        'Affichage des icones du menu contextuel "Order"
        AjouteIcones(CTXMNU_ORDER, MenuExtender1)

        'Affichage des icones du menu contextuel "Costs"
        AjouteIcones(CTXMNU_COSTS, MenuExtender1)

        'Affichage des icones du menu contextuel "Pay"
        AjouteIcones(CTXMNU_PAYMENT, MenuExtender1)

        'Affichage des icones du menu contextuel "Comment"
        AjouteIcones(CTXMNU_COMMENT, MenuExtender1)

    End Sub

    Private Sub InitErrorProvider()

        ' Setting an empty message removes the error icon from each of these three controls.
        ErrorProvider.SetError(Me.BTN_NUMBER, "")
        ErrorProvider.SetError(Me.TBX_CUSTOMER, "")
        ErrorProvider.SetError(Me.DTP_DATE, "")

    End Sub

    Private Function VerifChampsObligatoires() As Boolean
        ' Checks set BooOK to False and carry on instead of returning, so every invalid field gets
        ' its own error icon in one pass.
        Dim BooOK As Boolean = True

        '---- Vérification du numéro ----
        If Me.TBX_NUMBER.Text = "" Then
            ErrorProvider.SetError(Me.BTN_NUMBER, ressource.GetString("Various_FieldCompulsory"))
            BooOK = False
        End If

        '----- Vérification du numéro si ce n'est pas un avoir ----
        If Me.m_flagCN = False Then
            ' m_numdoc is fetched once, for the site selected at that moment, and reused on later
            ' calls; a later site change does not refresh it here.
            If Me.m_numdoc Is Nothing Then
                Me.m_numdoc = webCustomerInvoice.getRacineNumdoc(Me.CBX_SITE.SelectedValue, Me.m_flagCN, Me.m_idFactureParent)
            End If
            ' The root and digit checks apply only when creating an invoice whose counter type is
            ' "BD_NumericField"; in modification mode, only emptiness is checked.
            If Me.m_ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation AndAlso Me.m_numdoc.typeCompteur = "BD_NumericField" Then
                ' si la racine n'est pas identique au num saisie
                If Me.TBX_NUMBER.Text.StartsWith(Me.m_numdoc.racine) = False Then
                    ErrorProvider.SetError(Me.BTN_NUMBER, GetLocalStr("CreditNote_RacineNumdocInvalide"))
                    BooOK = False
                Else
                    ' si le nombre de digits n'est pas respecté dans la partie auto
                    If (Me.TBX_NUMBER.Text.Length <> Int32.Parse(Me.m_numdoc.racine.Length + Me.m_numdoc.nbDigit)) Then
                        ErrorProvider.SetError(Me.BTN_NUMBER, GetLocalStr("CreditNote_NumdocNotValid").Replace("[NBRDIGITS]", Me.m_numdoc.nbDigit))
                        BooOK = False
                    End If
                End If
            End If
        End If

        '---- Vérification du client ----
        If Me.TBX_CUSTOMER.Text = "" Then
            ErrorProvider.SetError(Me.TBX_CUSTOMER, ressource.GetString("Various_FieldCompulsory"))
            BooOK = False
        End If

        '---- Vérification de la date ----
        If Me.DTP_DATE.Text = "" Then
            ErrorProvider.SetError(Me.DTP_DATE, ressource.GetString("Various_FieldCompulsory"))
            BooOK = False
        End If

        '---- Vérification de la devise   ----
        If Me.CBX_CURRENCY.SelectedIndex = -1 Then
            ErrorProvider.SetError(Me.CBX_CURRENCY, ressource.GetString("Various_FieldCompulsory"))
            BooOK = False
        End If

        '---- si les champs obligatoires ne sont pas remplis ----
        If BooOK = False Then
            '---- Sélection de l'onglet général ----
            Me.TAB_MAIN.SelectedTab = Me.TAB_GENERAL
        End If

        Return BooOK
    End Function

    Private Sub GetGeneralInfos()

        Try
            ' The whole Facture object is replaced by the server's copy, looked up by the current
            ' IDFacture, so that ID must be set before the call.
            Facture = webCustomerInvoice.getGeneralInfos(Facture.IDFacture, "CUSTOMERINVOICE_PN", User.IDUser, Me.m_flagCN)

            ' si c'est un avoir - désélection de toutes les lignes
            If Me.m_flagCN AndAlso Me.m_ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
                Dim line As CLigneInvoice
                For Each line In Facture.Lignes
                    line.m_SelectionCreditNote = False
                Next
            End If

            ' gestion des derniers éléments consultés
            If (Facture.m_isCN) Then
                CLastDocumentsManager.getInstance.addDocuments(Facture.Numero, TypeDocument.CREDIT_NOTE)
            Else
                CLastDocumentsManager.getInstance.addDocuments(Facture.Numero, TypeDocument.INVOICE)
            End If
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErreurBox As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceInfo"), ex.Message & vbCr & ex.StackTrace, _
                                            ressource.GetString("Title_CustomerInvoice"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurBox.ShowDialog()
            ErreurBox.Dispose()
        End Try

        'Redimensionnement du tableau des états des frais et mise à zéro
        If Not Facture.Frais Is Nothing Then
            ReDim EtatsFrais(Facture.Frais.GetUpperBound(0))
            Dim i As Integer
            For i = 0 To Facture.Frais.GetUpperBound(0)
                EtatsFrais(i) = Etat.Inchange
            Next
        End If

    End Sub

    Private Sub MiseAJourInfosBulle()

        Dim str As String

        ' A non-empty note shows image 0 on the tab, and the title is padded with eight spaces to
        ' make room for it. Trimming first keeps repeated calls from stacking spaces.
        If Not Me.RTB_NOTE.Text = "" Then
            TAB_NOTE.ImageIndex = 0
            str = TAB_NOTE.Text.Trim
            str = "        " & str
            TAB_NOTE.Text = str

        Else
            str = TAB_NOTE.Text.Trim
            TAB_NOTE.Text = str
            TAB_NOTE.ImageIndex = -1

        End If

    End Sub

    Private Sub afficheCompensation()
        ' The flag is raised while the controls are filled in code and lowered afterwards; with no
        ' Finally, an exception leaves it True.
        ChargementEnCours = True

        ' Affichage du coefficient en %
        Me.tbx_coeffinvoice.Text = Facture.CoeffInvoice * 100

        '--- Affichage option de calcul
        Me.cbx_optioncalculinvoice.SelectedIndex = Facture.optionCalculInvoice - 1

        ChargementEnCours = False

    End Sub

    ' permet d'afficher les commandes sous forme de tableau sous l'onglet commande
    Private Sub AfficheCommandes()
        Dim i As Integer

        ' The sheet gets exactly one row per order. Columns 3 and 4 use literal indexes and hold
        ' the repair and exchange IDs of the customer order.
        FPS_ORDERS_Sheet1.RowCount = Facture.m_InfosCommandes.GetLength(0)
        For i = 0 To Facture.m_InfosCommandes.GetUpperBound(0)
            FPS_ORDERS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Value = Facture.m_InfosCommandes(i).idCommande
            FPS_ORDERS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).Value = Facture.m_InfosCommandes(i).NumCommande
            FPS_ORDERS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).Value = Facture.m_InfosCommandes(i).RefClient
            FPS_ORDERS_Sheet1.Cells(i, 3).Value = Facture.m_InfosCommandes(i).idRep_CmdClient
            FPS_ORDERS_Sheet1.Cells(i, 4).Value = Facture.m_InfosCommandes(i).idExc_CmdClient
        Next i

    End Sub

    Private Sub InitSplitBar()
    End Sub

End Class
