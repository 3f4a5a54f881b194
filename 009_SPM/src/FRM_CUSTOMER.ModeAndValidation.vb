' Sets up the customer form for its open mode and the user's rights, copies the form's inputs into
' the Customer object, checks the required fields and records edits. InitMenus and initPoStatus
' read the DROITS and CATEGORIES tables of DroitsUtilisateur to show or hide menu items.
' InitModeOuverture then greys out or enables only the items that are visible, paints the form and
' sets each spread sheet to editable or select-only. The change handlers raise Changement, and
' ChangementCoordPrinc for the main address, only while ChargementEnCours is False, so filling the
' form during load is not counted as an edit. VerifChampsObligatoires guards
' MiseAJourClasseCustomer, which converts the discount and CAF text directly.
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports TalvoVia.Third
Imports SPM_Core

Partial Public Class FRM_CUSTOMER
    Inherits Form
    Implements I_MdiDocument

#Region "Init : mode, droits"
    ''' <summary>
    ''' Gère les droits (en mode ouverture ou en mode création)
    ''' </summary>
    ''' <remarks>On est forcement en mode ouverture ou création</remarks>
    Private Sub InitModeOuverture()
        Dim iIdDroitAccessC As Integer

        ' Finds the first CATEGORIES row labelled Category_Customer and keeps its IDDROITACCES.
        ' The DROITS loop below uses it to keep only rows of that category. If no row matches, the
        ' id stays 0 and only DROITS rows with IDCATEGORIE 0 are considered.
        For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Customer" Then
                iIdDroitAccessC = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("IDDROITACCES")
                Exit For
            End If
        Next

        '1. Mode consultation
        If ModeOuverture = ModeOuverture.MODE_CONSULTATION Then
            'Désactivation de tout le formulaire
            Call InhibeRecursifChamps(Me, False)

            'Initialisation de la couleur du formulaire
            Call InitBackgroundColor(Me, K_COLOR_FORM_VIEWMODE)

            'Pas de droit complémentaire pour ce mode
            If CTXMNU_DELIVERY_NEW.Visible Then CTXMNU_DELIVERY_NEW.Enabled = False
            ' Items hidden by InitMenus are left as they are. Only the menus the user is allowed
            ' to see are greyed out in consultation mode.
            If CTXMNU_DELIVERY_CREATEFROM.Visible Then CTXMNU_DELIVERY_CREATEFROM.Enabled = False
            If CTXMNU_INVOICING_NEW.Visible Then CTXMNU_INVOICING_NEW.Enabled = False
            If CTXMNU_INVOICING_CREATEFROM.Visible Then CTXMNU_INVOICING_CREATEFROM.Enabled = False
            If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = False
            If CTXMNU_FORWARDAGENT_NEW.Visible Then CTXMNU_FORWARDAGENT_NEW.Enabled = False
            If CTXMNU_FORWARDAGENT_ADD.Visible Then CTXMNU_FORWARDAGENT_ADD.Enabled = False

            'Données entités secondaires (FPS)
            FPS_DELIVERY_ADDRESS_Sheet1.OperationMode = OperationMode.ExtendedSelect
            ' Every sheet is switched to row-selection mode, so lines can still be selected and
            ' opened but their cells are not edited in place.
            FPS_INVOICING_ADDRESS_Sheet1.OperationMode = OperationMode.ExtendedSelect
            FPS_CONTACT_Sheet1.OperationMode = OperationMode.ExtendedSelect
            FPS_FORWARDAGENT_Sheet1.OperationMode = OperationMode.ExtendedSelect
            FPS_CATEGORY_Sheet1.OperationMode = OperationMode.ExtendedSelect

        Else
            'Activation de tout le formulaire
            Call InhibeRecursifChamps(Me, True)

            'Initialisation ou non de la couleur du formulaire
            If ModeOuverture = ModeOuverture.MODE_CREATION Then
                ' Creation and modification both enable the form and differ only in background
                ' colour.
                Call InitBackgroundColor(Me, K_COLOR_FORM_CREATIONMODE)
            Else
                Call InitBackgroundColor(Me, K_COLOR_FORM_MODIFICATIONMODE)
            End If

            ' The mirror of the consultation branch: only visible items are re-enabled, so a menu
            ' hidden for lack of the create right stays hidden.
            If CTXMNU_DELIVERY_NEW.Visible Then CTXMNU_DELIVERY_NEW.Enabled = True
            If CTXMNU_DELIVERY_CREATEFROM.Visible Then CTXMNU_DELIVERY_CREATEFROM.Enabled = True
            If CTXMNU_INVOICING_NEW.Visible Then CTXMNU_INVOICING_NEW.Enabled = True
            If CTXMNU_INVOICING_CREATEFROM.Visible Then CTXMNU_INVOICING_CREATEFROM.Enabled = True
            If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = True
            If CTXMNU_FORWARDAGENT_NEW.Visible Then CTXMNU_FORWARDAGENT_NEW.Enabled = True
            If CTXMNU_FORWARDAGENT_ADD.Visible Then CTXMNU_FORWARDAGENT_ADD.Enabled = True

            ' For each Category_Customer right, a true MODIFIER flag makes the matching sheets
            ' editable with whole-row, multi-range selection. For example, a Right_Contact row
            ' with MODIFIER False leaves FPS_CONTACT_Sheet1 in whatever mode it already had.
            ' Right_Address drives both the delivery and the invoicing sheets.
            For i = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                If DroitsUtilisateur.Tables("DROITS").Rows(i).Item("IDCATEGORIE") = iIdDroitAccessC Then
                    Select Case DroitsUtilisateur.Tables("DROITS").Rows(i).Item("LIBELLE")
                        Case "Right_Address"
                            If DroitsUtilisateur.Tables("DROITS").Rows(i).Item("MODIFIER") Then
                                'Données entités secondaires (FPS)
                                FPS_DELIVERY_ADDRESS_Sheet1.OperationMode = OperationMode.Normal
                                FPS_DELIVERY_ADDRESS_Sheet1.SelectionUnit = SelectionUnit.Row
                                FPS_DELIVERY_ADDRESS_Sheet1.SelectionPolicy = SelectionPolicy.MultiRange
                                FPS_INVOICING_ADDRESS_Sheet1.OperationMode = OperationMode.Normal
                                FPS_INVOICING_ADDRESS_Sheet1.SelectionUnit = SelectionUnit.Row
                                FPS_INVOICING_ADDRESS_Sheet1.SelectionPolicy = SelectionPolicy.MultiRange
                            End If
                        Case "Right_Contact"
                            If DroitsUtilisateur.Tables("DROITS").Rows(i).Item("MODIFIER") Then
                                FPS_CONTACT_Sheet1.OperationMode = OperationMode.Normal
                                FPS_CONTACT_Sheet1.SelectionUnit = SelectionUnit.Row
                                FPS_CONTACT_Sheet1.SelectionPolicy = SelectionPolicy.MultiRange
                            End If
                        Case "Right_ForwardAgent"
                            If DroitsUtilisateur.Tables("DROITS").Rows(i).Item("MODIFIER") Then
                                FPS_FORWARDAGENT_Sheet1.OperationMode = OperationMode.Normal
                                FPS_FORWARDAGENT_Sheet1.SelectionUnit = SelectionUnit.Row
                                FPS_FORWARDAGENT_Sheet1.SelectionPolicy = SelectionPolicy.MultiRange
                            End If
                    End Select
                End If
            Next
            ' The category sheet is made editable in creation and modification mode whatever the
            ' rights rows say.
            FPS_CATEGORY_Sheet1.OperationMode = OperationMode.Normal
            FPS_CATEGORY_Sheet1.SelectionPolicy = SelectionPolicy.MultiRange
            FPS_CATEGORY_Sheet1.SelectionUnit = SelectionUnit.Row

        End If

        ' The web access button is off while a customer is being created and on otherwise.
        btn_webAccess.Enabled = If(Mode = ModeOuverture.MODE_CREATION, False, True)
        ' Set after the mode branch, so the salesperson box stays read-only even when the whole
        ' form has just been enabled.
        TBX_SALESPERSON.ReadOnly = True
        ' Also applied after the mode branch, so the lock checkbox follows the Right_Lock modify
        ' right in every mode, consultation included.
        chk_lock.Enabled = New CUserRights(eCategories.Category_Customer, eRights.Right_Lock).R_Modify
    End Sub
#End Region

#Region "Mise à jour de la Classe à partir du formulaire"


    ''' <summary>
    ''' Copies every input into Customer. Call it only after VerifChampsObligatoires has returned
    ''' True, because the discount and CAF values are converted without further checks.
    ''' </summary>
    Private Sub MiseAJourClasseCustomer()
        Customer.Code = TBX_CODE.Text
        Customer.Nom = TBX_NAME.Text
        Customer.SiteWeb = TBX_MAIN_WEBSITE.Text

        '-> transport company
        Customer.FraisPort = CHB_FREIGHTINCLUDED.Checked
        Customer.AssuranceTransport = CHB_INSURANCE.Checked
        Customer.TermesEtConditions = CHB_TERMS.Checked
        Customer.Commentaire = TBX_NOTE.Text

        ' An empty discount becomes 0. Non-numeric text makes CDec throw, so
        ' VerifChampsObligatoires must pass first.
        If TBX_DISCOUNT.Text <> "" Then
            Customer.Remise = CDec(TBX_DISCOUNT.Text)
        Else
            Customer.Remise = 0
        End If
        Customer.NrTVA = TBX_VATNB.Text

        ' Index 0 of each of these combos is taken as "nothing chosen" and stored as id 0. For
        ' example, CBX_VAT at index 0 gives IDTVA 0, while index 2 stores that item's
        ' SelectedValue.
        If CBX_CURRENCY.SelectedIndex <> 0 Then
            Customer.IDDevise = CBX_CURRENCY.SelectedValue
        Else
            Customer.IDDevise = 0
        End If
        If CBX_DELAY_PAYMENT.SelectedIndex <> 0 Then
            Customer.IDDelaisPaiement = CBX_DELAY_PAYMENT.SelectedValue
        Else
            Customer.IDDelaisPaiement = 0
        End If
        If CBX_MODE_PAYMENT.SelectedIndex <> 0 Then
            Customer.IDModePaiement = CBX_MODE_PAYMENT.SelectedValue
        Else
            Customer.IDModePaiement = 0
        End If
        If CBX_RELIABILITY.SelectedIndex <> 0 Then
            Customer.IDCredibilite = CBX_RELIABILITY.SelectedValue
        Else
            Customer.IDCredibilite = 0
        End If
        If CBX_VAT.SelectedIndex <> 0 Then
            Customer.IDTVA = CBX_VAT.SelectedValue
        Else
            Customer.IDTVA = 0
        End If
        ' Converts the zero-based combo index to a one-based option: index 0 is stored as 1 and
        ' index 2 as 3.
        Customer.m_ExchangeRateDateOption = CBX_OPTIONEXCHANGERATEDATE.SelectedIndex + 1
        Customer.ExcludeFromStat = chk_excludeFromStat.Checked

        '-> CAF
        If Me.CHB_SafetyCaf.Checked = True Then
            ' Decimal.Parse depends on VerifChampsObligatoires having already accepted the text as
            ' a number from 0 to 100. When the box is unchecked, -1 is stored to mean no CAF.
            Customer.m_safetyCaf = Decimal.Parse(Me.TBX_SafetyCaf.Text)
        Else
            Customer.m_safetyCaf = -1
        End If
        '-> Categories
        If ChangementCategory = True Then
            Dim ar As New ArrayList
            For i = 0 To FPS_CATEGORY_Sheet1.RowCount - 1
                If FPS_CATEGORY_Sheet1.Cells(i, FPS_COL_CUSTOMER_CATEGORY_CHECK).Value = True Then
                    ar.Add(FPS_CATEGORY_Sheet1.Cells(i, FPS_COL_CUSTOMER_CATEGORY_IDCATEGORY).Value)
                End If
            Next
            If ar.Count <> 0 Then
                ReDim Customer.Categories(ar.Count - 1)
                For i = 0 To ar.Count - 1
                    Customer.Categories(i) = ar(i)
                Next
            Else
                Customer.Categories = Nothing
            End If
        End If
        '-> incoterm
        If chk_incoterm.Checked Then
            ' Incoterm and day use -1 for "not set", unlike the combos above, which use 0.
            Customer.idIncoterm = cbx_incoterm.SelectedValue
        Else
            Customer.idIncoterm = -1
        End If
        '-> jour
        If chk_day.Checked Then
            Customer.idJours = cbx_day.SelectedValue
        Else
            Customer.idJours = -1
        End If
        '-> lock
        Customer.isLocked = chk_lock.Checked
    End Sub
#End Region
#Region "Verrouillage des champs obligatoires"
    ''' <summary>
    ''' Clears the error text on the three validated boxes. VerifChampsObligatoires only sets errors
    ''' and never clears them, so this must run before re-validating, or old messages stay on
    ''' screen.
    ''' </summary>
    Private Sub InitErrorProvider()
        'Texte ERREUR du provider
        ErrorProvider.SetError(TBX_CODE, "")
        ErrorProvider.SetError(TBX_NAME, "")
        ErrorProvider.SetError(TBX_DISCOUNT, "")
    End Sub

    ''' <summary>
    ''' Returns True only if every check passes. It keeps going after a failure, so all problems are
    ''' flagged in one pass. Code and name must not be empty, a non-empty discount must convert with
    ''' CDec, and a checked CAF needs a value from 0 to 100 and a currency.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim myDecimal As Decimal
        Dim bRetour As Boolean = True

        'Texte ERREUR du provider
        If TBX_CODE.Text = "" Then
            ErrorProvider.SetError(TBX_CODE, ressource.GetString("Various_FieldCompulsory"))
            bRetour = False
        End If
        If TBX_NAME.Text = "" Then
            ErrorProvider.SetError(TBX_NAME, ressource.GetString("Various_FieldCompulsory"))
            bRetour = False
        End If
        ' CDec follows the current culture. A conversion failure is caught and only marks the box.
        If TBX_DISCOUNT.Text <> "" Then
            Try
                myDecimal = CDec(TBX_DISCOUNT.Text)
            Catch ex As Exception
                ErrorProvider.SetError(TBX_DISCOUNT, ressource.GetString("Various_NumericField"))
                bRetour = False
            End Try
        End If
        If Me.CHB_SafetyCaf.Checked = True Then
            ' OrElse stops at the first true test, so CDbl is reached only when TryParse has
            ' succeeded. For example, "50" passes, "120" and "-1" fail the range test, and "abc"
            ' fails at TryParse. The bounds are inclusive.
            If Not Decimal.TryParse(Me.TBX_SafetyCaf.Text, myDecimal) OrElse
                CDbl(Me.TBX_SafetyCaf.Text) < 0 OrElse
                CDbl(Me.TBX_SafetyCaf.Text) > 100 Then
                MessageBox.Show(ressource.GetString("CAF_ErrorNotNumeric"), "Error", MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1,
                                MessageBoxOptions.DefaultDesktopOnly)
                bRetour = False
            End If
        End If
        ' A CAF value needs a currency: an empty currency combo text with CAF checked is rejected.
        If Me.CBX_CURRENCY.Text = "" AndAlso Me.CHB_SafetyCaf.Checked Then
            MessageBox.Show(ressource.GetString("CAF_ErrorNotCurrency"), "Error", MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1,
                                MessageBoxOptions.DefaultDesktopOnly)
            bRetour = False
        End If

        VerifChampsObligatoires = bRetour
    End Function

#End Region

#Region "Changement"
    ''' <summary>
    ''' Gère les champs modifiés
    ''' </summary>
    Private Sub TexteChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_NAME.TextChanged, TBX_CODE.TextChanged _
   , TBX_SALESPERSON.TextChanged, TBX_VATNB.TextChanged, TBX_NOTE.TextChanged, TBX_MAIN_WEBSITE.TextChanged _
   , TBX_DISCOUNT.TextChanged, CBX_CURRENCY.SelectedIndexChanged, CBX_DELAY_PAYMENT.SelectedIndexChanged _
   , CBX_MODE_PAYMENT.SelectedIndexChanged, CBX_RELIABILITY.SelectedIndexChanged, CBX_VAT.SelectedIndexChanged _
   , CBX_OPTIONEXCHANGERATEDATE.SelectedIndexChanged, CHB_FREIGHTINCLUDED.CheckedChanged, CHB_INSURANCE.CheckedChanged, CHB_TERMS.CheckedChanged

        'Chargement de la fiche
        If Not ChargementEnCours Then Changement = True
        ' Raises Changement only outside loading. Me.Update then repaints the form straight away.
        Me.Update()
    End Sub
    ''' <summary>
    ''' If any main-address field holds data (country counts when its index is not 0), the address
    ''' is created if needed, given type "P" and refreshed from every box. When all fields are
    ''' empty, a stored address (IDCoord not 0) is kept but its NomSite and Type are cleared, while
    ''' an unsaved one is dropped entirely. In both cases the change flags are raised.
    ''' </summary>
    Private Sub CoordPrincipaleChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_MAIN_ADDRESS_1.TextChanged _
    , TBX_MAIN_ADDRESS_2.TextChanged, TBX_MAIN_ADDRESS_3.TextChanged, TBX_MAIN_CITY.TextChanged, CBX_MAIN_COUNTRY.SelectedIndexChanged _
    , TBX_MAIN_FAX.TextChanged, TBX_MAIN_MAIL.TextChanged, TBX_MAIN_PHONE.TextChanged, TBX_MAIN_STATE.TextChanged, TBX_MAIN_ZC.TextChanged
        'Chargement de la fiche
        If ChargementEnCours Then Exit Sub
        If TBX_MAIN_ADDRESS_1.Text <> "" Or
          TBX_MAIN_ADDRESS_2.Text <> "" Or
          TBX_MAIN_ADDRESS_3.Text <> "" Or
          TBX_MAIN_ZC.Text <> "" Or
          TBX_MAIN_CITY.Text <> "" Or
          TBX_MAIN_STATE.Text <> "" Or
          CBX_MAIN_COUNTRY.SelectedIndex <> 0 Or
          TBX_MAIN_PHONE.Text <> "" Or
          TBX_MAIN_FAX.Text <> "" Or
          TBX_MAIN_MAIL.Text <> "" Then
            If Customer.CoordPrinc Is Nothing Then
                Customer.CoordPrinc = New CCoordonnees
            End If
            Customer.CoordPrinc.Type = "P"c
            Customer.CoordPrinc.Adresse1 = TBX_MAIN_ADDRESS_1.Text
            Customer.CoordPrinc.Adresse2 = TBX_MAIN_ADDRESS_2.Text
            Customer.CoordPrinc.Adresse3 = TBX_MAIN_ADDRESS_3.Text
            Customer.CoordPrinc.ZC = TBX_MAIN_ZC.Text
            Customer.CoordPrinc.Ville = TBX_MAIN_CITY.Text
            Customer.CoordPrinc.Etat = TBX_MAIN_STATE.Text
            Customer.CoordPrinc.IDPays = CBX_MAIN_COUNTRY.SelectedValue
            Customer.CoordPrinc.Tel = TBX_MAIN_PHONE.Text
            Customer.CoordPrinc.Fax = TBX_MAIN_FAX.Text
            Customer.CoordPrinc.Mail = TBX_MAIN_MAIL.Text

        Else
            If Not Customer.CoordPrinc Is Nothing Then
                ' A non-zero IDCoord marks an address already stored in the database. It is kept
                ' with its values cleared instead of being dropped.
                If Customer.CoordPrinc.IDCoord <> 0 Then
                    'On supprime les valeurs
                    Customer.CoordPrinc.NomSite = Nothing
                    Customer.CoordPrinc.Type = Nothing
                Else
                    'La coordonnée n'existe pas en DB => on supprime complètement
                    Customer.CoordPrinc = Nothing
                End If
                ' Once the main address is emptied, contact rows whose site cell shows the
                ' localized main-site label are blanked, because that site no longer holds data.
                For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                    If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_CUSTOMER_CONTACT_SITE).Value = ressource.GetString("Various_MainSite") Then
                        FPS_CONTACT_Sheet1.Cells(i, FPS_COL_CUSTOMER_CONTACT_SITE).Value = ""
                    End If
                Next
            End If
        End If

        ' Both flags are raised even when the branch above only removed the address, so the
        ' removal counts as a change too.
        Changement = True
        ChangementCoordPrinc = True
    End Sub
#End Region
    ''' <summary>
    ''' Outside creation mode, the PO status button shows only if the Category_POStatus row allows
    ''' CONSULTER. Without such a row its visibility is left unchanged. In creation mode the button
    ''' is always hidden.
    ''' </summary>
    Private Sub initPoStatus()
        If ModeOuverture <> ModeOuverture.MODE_CREATION Then
            For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                Select Case DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE")
                    Case "Category_POStatus"
                        btn_POStatus.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER")
                End Select
            Next
        Else
            btn_POStatus.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Sets the visibility of the context-menu items from the rights tables. InitModeOuverture only
    ''' enables or disables the items that are visible, so the visibility chosen here decides what
    ''' it can turn on.
    ''' </summary>
    Private Sub InitMenus()
        Dim iIdDroitAccessC As Integer
        Dim menuRight As CUserRights

        For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Customer" Then
                iIdDroitAccessC = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("IDDROITACCES")
                Exit For
            End If
        Next
        initPoStatus()
        For i = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            If DroitsUtilisateur.Tables("DROITS").Rows(i).Item("IDCATEGORIE") = iIdDroitAccessC Then
                Select Case DroitsUtilisateur.Tables("DROITS").Rows(i).Item("LIBELLE")
                    Case "Right_Address"
                        ' Right_Address drives the delivery and invoicing menus together. CREER
                        ' controls the new and create-from items, SUPPRIMER the delete items and
                        ' CONSULTER the view items.
                        CTXMNU_INVOICING_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CREER")
                        CTXMNU_INVOICING_CREATEFROM.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CREER")

                        CTXMNU_DELIVERY_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CREER")
                        CTXMNU_DELIVERY_CREATEFROM.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CREER")

                        CTXMNU_INVOICING_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("SUPPRIMER")
                        CTXMNU_DELIVERY_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("SUPPRIMER")

                        CTXMNU_INVOICING_VIEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CONSULTER")
                        CTXMNU_DELIVERY_VIEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CONSULTER")
                    Case "Right_Contact"
                        CTXMNU_CONTACT_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CREER")
                        CTXMNU_CONTACT_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("SUPPRIMER")
                        CTXMNU_CONTACT_VIEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CONSULTER")
                    Case "Right_ForwardAgent"
                        CTXMNU_FORWARDAGENT_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CREER")
                        CTXMNU_FORWARDAGENT_REMOVE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("SUPPRIMER")
                        CTXMNU_FORWARDAGENT_VIEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CONSULTER")
                        ' Adding an existing forward agent is tied to the create right, the same
                        ' flag as a new one.
                        CTXMNU_FORWARDAGENT_ADD.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CREER")
                End Select
            End If
        Next
        '=> Submenus not regarding Category_Customer
        For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            ' These loops have no Exit For, so if several rows carry the same label, the last one
            ' decides. If none does, the items keep their current visibility.
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Quotation" Then
                CTXMNU_QUOTATION_VIEWQUOT.Visible = (DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER"))
                CTXMNU_QUOTATION_MODIFYQUOT.Visible = (DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER"))
            End If
        Next
        For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Requisition" Then

                CTXMNU_REQUISITION_VIEWREQ.Visible = (DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER"))
            End If
        Next
        For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_CustomerInvoice" Then

                CTXMNU_INVOICE_VIEW.Visible = (DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER"))
            End If
        Next
        ' Same Right_Lock check as in InitModeOuverture, so the checkbox state does not depend on
        ' which of the two runs last.
        menuRight = New CUserRights(eCategories.Category_Customer, eRights.Right_Lock)
        Me.chk_lock.Enabled = menuRight.R_Modify
    End Sub

End Class
