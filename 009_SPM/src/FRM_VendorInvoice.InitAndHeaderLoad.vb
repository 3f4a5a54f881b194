' Loads the vendor invoice form's reference lists and header data, and applies user rights and
' required-field checks to its header controls. InitCombos fetches the site, currency, VAT,
' payment mode, payment delay and status lists from web services. It binds some of them to combo
' boxes and keeps copies in CSpreadCombo fields, and each list has its own Try, so one SOAP
' failure shows an error dialog while the rest still load. GetGeneralInfos replaces Facture with
' the server copy and records it among the last documents. VerifChampsObligatoires checks the
' header fields and the number against the root returned by getRacineNumdoc, and InitErrorProvider
' clears the same four markers.
Imports SPM_Core.Module1
Imports SPM_Core.CacheTools
Imports SPM_Core.CacheTools.Cache
Imports TalvoVia
Imports AMS_Wizard.BaseTools
Imports System.ComponentModel

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region " Windows Form Designer generated code "

#End Region

#Region " Variables de classe "

#End Region


#Region " Initialisation visuelle "

    Private Sub InitCombos()
        Dim DonneesBrut As New DataSet
        Try
            ' The site list is requested for both the current user and Facture.IDFacture, so
            ' Facture must already be set when InitCombos runs.
            DonneesBrut = webVendorInvoice.getListeSites(User.IDUser, Facture.IDFacture)
            With CBX_SITE
                .DisplayMember = "NOM"
                .ValueMember = "IDTIERS"
                ' DataSource is assigned after DisplayMember and ValueMember, so the binding uses
                ' those column names from the start.
                .DataSource = DonneesBrut.Tables(0)
            End With
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
        End Try

        Try
            DonneesBrut = DonneesStandard.getListeCacheSimple(TalvoVia.RSCache.TypeCacheSimple.Devise)
            With CBX_CURRENCY
                ' Columns are taken by position, whatever the cache calls them: column 1 is
                ' displayed and column 0 is the value.
                .DisplayMember = DonneesBrut.Tables(0).Columns(1).ColumnName
                .ValueMember = DonneesBrut.Tables(0).Columns(0).ColumnName
                .DataSource = DonneesBrut.Tables(0)
            End With
            ' Copy gives the CSpreadCombo its own DataSet, separate from the table bound to
            ' CBX_CURRENCY.
            ComboSpreadCurrency = New CSpreadCombo(DonneesBrut.Copy, -1)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
        End Try

        Try
            DonneesBrut = DonneesStandard.getListeSimple(TalvoVia.RSCache.TypeListeSimple.TauxTVA)
            With CBX_VAT
                .DisplayMember = "Libelle"
                .ValueMember = "ID"
                ' The combo is bound to what FillStructureCombo builds from the ID and LIBELLE
                ' columns, and SelectedIndex 0 preselects its first entry.
                .DataSource = FillStructureCombo("ID", "LIBELLE", DonneesBrut.Tables(0))
                .SelectedIndex = 0
            End With
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingVATList"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_VATList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
        End Try

        Try
            DonneesBrut = DonneesStandard.getListeSimple(TalvoVia.RSCache.TypeListeSimple.ModesPaiement)
            With CBX_PAYMENTMODE
                .DisplayMember = "Libelle"
                .ValueMember = "ID"
                .DataSource = FillStructureCombo("ID", "LIBELLE", DonneesBrut.Tables(0))
                .SelectedIndex = 0
            End With
            ' The CSpreadCombo gets a copy of the raw server DataSet, not the structure built by
            ' FillStructureCombo for the combo.
            ComboSpreadPaymentMode = New CSpreadCombo(DonneesBrut.Copy, -1)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingModesPaymentList"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_ModesPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
        End Try

        Try
            DonneesBrut = DonneesStandard.getListeSimple(TalvoVia.RSCache.TypeListeSimple.DelaiPaiement)
            With CBX_DELAY_PAYMENT
                .DisplayMember = "Libelle"
                .ValueMember = "ID"
                .DataSource = FillStructureCombo("ID", "LIBELLE", DonneesBrut.Tables(0))
                .SelectedIndex = 0
            End With
            ComboSpreadPaymentDelay = New CSpreadCombo(DonneesBrut.Copy, -1)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingDelaysPaymentList"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_DelaysPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
        End Try

        Try
            ' The status list is requested with the code "FAC", feeds only ComboSpreadStatus and
            ' is passed without Copy.
            DonneesBrut = webGeneralData.getListeStatus("FAC")
            ComboSpreadStatus = New CSpreadCombo(DonneesBrut, -1)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_StatusList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
        End Try

    End Sub

    Private Sub initTypeFacture()

        ' The binding source is filled before SelectedValue is set, so the invoice's idTypeDoc can
        ' be matched against the loaded types.
        Bind_TypeFacture.DataSource = DonneesStandard.TypesFactureRO
        cbx_typefacture.SelectedValue = Facture.idTypeDoc

    End Sub

    ''' <summary>
    ''' In MODIFICATION mode with m_flagCN False, the number stays fixed when its length equals the
    ''' root length plus nbDigit. For example, a root of 2 characters with 6 digits gives an
    ''' 8-character number and returns False, while any other length returns True. Every other path
    ''' reaches End Function and returns the Boolean default, False.
    ''' </summary>
    Private Function isNumdocHasToBeEditable() As Boolean

        If ModeOuverture = SPM_Core.Module1.ModeOuverture.MODIFICATION Then

            If m_flagCN = False Then

                ' The site id comes from CBX_SITE, so the site list must be loaded and a site
                ' selected before this runs.
                Dim racine As CInvoiceNumDoc = webVendorInvoice.getRacineNumdoc(CType(CBX_SITE.SelectedValue, Integer), False, Nothing)

                If racine.nbDigit + racine.racine.Length = TBX_NUMBER.Text.Length Then
                    Return False
                Else
                    Return True
                End If

            Else

            End If
        Else
        End If

    End Function

    Private Sub InitMenus()
        Dim I, J As Integer
        Dim IDCategorie As Integer
        ' The first CATEGORIES row labelled Category_VendorInvoice sets the six edit menu items
        ' from its MODIFIER flag and supplies IDCategorie to the rights loop below.
        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_VendorInvoice" Then
                CTXMNU_INVOICE_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                CTXMNU_INVOICE_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                CTXMNU_INVOICE_DUPLICATE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                CTXMNU_ORDER_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                CTXMNU_ORDER_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                CTXMNU_COMMENT_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")

                IDCategorie = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                Exit For
            End If

        Next

        ' If that category is absent, IDCategorie stays 0, and only DROITS rows whose IDCATEGORIE
        ' is 0 would match.
        For J = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            If DroitsUtilisateur.Tables("DROITS").Rows(J).Item("IDCATEGORIE") = IDCategorie Then
                ' Each right shows or hides its own group of cost or payment menu items from that
                ' right's MODIFIER flag.
                Select Case DroitsUtilisateur.Tables("DROITS").Rows(J).Item("LIBELLE")
                    Case "Right_Cost"
                        CTXMNU_COSTS_ADD.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("MODIFIER")
                        CTXMNU_COSTS_REMOVE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("MODIFIER")
                        CTXMNU_COSTS_ALLOCATE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("MODIFIER")
                        CTXMNU_COSTS_REMOVEALLOCATION.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("MODIFIER")
                    Case "Right_Payment"
                        CTXMNU_PAYMENT_ADD.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("MODIFIER")
                        CTXMNU_PAYMENT_REMOVE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("MODIFIER")
                End Select
            End If
        Next

        ' The PN and receipt viewing items follow the CONSULTER flag of their own categories, not
        ' the vendor invoice edit rights.
        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PN" Then
                CTXMNU_INVOICE_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                Exit For
            End If

        Next

        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Receipt" Then
                CTXMNU_ORDER_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                Exit For
            End If

        Next

    End Sub
    Private Sub AfficheIcones()
        ' MenuExtender1 puts icons on the items of each of the five context menus.
        AjouteIcones(CTXMNU_INVOICE, MenuExtender1)
        AjouteIcones(CTXMNU_ORDER, MenuExtender1)
        AjouteIcones(CTXMNU_COSTS, MenuExtender1)
        AjouteIcones(CTXMNU_PAYMENT, MenuExtender1)
        AjouteIcones(CTXMNU_COMMENT, MenuExtender1)
    End Sub

    ''' <summary>
    ''' An empty string clears each marker; the number error sits on BTN_NUMBER, not on TBX_NUMBER,
    ''' matching VerifChampsObligatoires.
    ''' </summary>
    Private Sub InitErrorProvider()
        ErrorProvider.SetError(BTN_NUMBER, "")
        ErrorProvider.SetError(TBX_VENDOR, "")
        ErrorProvider.SetError(DTP_DATE, "")
        ErrorProvider.SetError(CBX_CURRENCY, "")
    End Sub
    ''' <summary>
    ''' Every check runs even after a failure, so all invalid fields are flagged at once before
    ''' False is returned.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim ChampsValides As Boolean = True

        If TBX_NUMBER.Text = "" Then
            ErrorProvider.SetError(BTN_NUMBER, ressource.GetString("Various_FieldCompulsory"))
            ChampsValides = False
        End If

        'on verifie que le numéro de doc saisi a une racine valide
        If m_flagCN = False Then

            ' m_numdoc is fetched once from the selected site and reused by later calls while it
            ' is set.
            If m_numdoc Is Nothing Then
                m_numdoc = webVendorInvoice.getRacineNumdoc(CType(CBX_SITE.SelectedValue, Integer), m_flagCN, m_idFactureParent)
            End If

            ' Root and length are enforced only in CREATION mode with a BD_NumericField counter.
            ' For example, a root of 3 characters with nbDigit 5 requires exactly 8 characters
            ' beginning with that root.
            If ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION AndAlso m_numdoc.typeCompteur = "BD_NumericField" Then

                If TBX_NUMBER.Text.StartsWith(m_numdoc.racine) = False Then
                    ErrorProvider.SetError(BTN_NUMBER, GetLocalStr("CreditNote_RacineNumdocInvalide"))
                    ChampsValides = False
                ElseIf TBX_NUMBER.Text.Length <> Integer.Parse(m_numdoc.racine.Length + m_numdoc.nbDigit) Then
                    ' The [NBRDIGITS] placeholder in the localized message is replaced by the
                    ' required digit count.
                    ErrorProvider.SetError(BTN_NUMBER, GetLocalStr("CreditNote_NumdocNotValid").Replace("[NBRDIGITS]", m_numdoc.nbDigit))
                    ChampsValides = False
                End If
            End If

        End If

        If TBX_VENDOR.Text = "" Then
            ErrorProvider.SetError(TBX_VENDOR, ressource.GetString("Various_FieldCompulsory"))
            ChampsValides = False
        End If

        If DTP_DATE.Text = "" Then
            ErrorProvider.SetError(DTP_DATE, ressource.GetString("Various_FieldCompulsory"))
            ChampsValides = False
        End If

        If CBX_CURRENCY.SelectedIndex = -1 Then
            ErrorProvider.SetError(CBX_CURRENCY, ressource.GetString("Various_FieldCompulsory"))
            ChampsValides = False
        End If

        If ChampsValides = False Then
            ' The general tab holds the flagged controls, so it is brought forward to show the
            ' errors.
            TAB_MAIN.SelectedTab = TAB_GENERAL
        End If

        Return ChampsValides
    End Function

#End Region

#Region " Routines de chargement des données "

    Private Sub GetGeneralInfos()
        Try
            ' The server result replaces the whole Facture object, including its Lignes.
            Facture = webVendorInvoice.getGeneralInfos(Facture.IDFacture, "CUSTOMERINVOICE_PN", User.IDUser, m_flagCN)
            ' For a new document opened with m_flagCN, every line's m_SelectionCreditNote is
            ' cleared.
            If m_flagCN AndAlso ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION Then
                Dim ligne As CLigneInvoice
                For Each ligne In Facture.Lignes
                    ligne.m_SelectionCreditNote = False
                Next
            End If

            ' The last-documents entry is typed CREDITINVOICE_GENERIC when Facture.m_isCN is set,
            ' and INVOICE_GENERIC otherwise.
            If Facture.m_isCN = True Then
                CLastDocumentsManager.getInstance.addDocuments(Facture.Numero, TalvoVia.TypeDocument.CREDITINVOICE_GENERIC)
            Else
                CLastDocumentsManager.getInstance().addDocuments(Facture.Numero, TalvoVia.TypeDocument.INVOICE_GENERIC)
            End If

        Catch ex As System.Web.Services.Protocols.SoapException
            ' When the call fails, Facture keeps its previous value because the assignment never
            ' happened.
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_CustomerInvoice"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
        End Try
    End Sub

#End Region

#Region " Routines d'initialisation de controles "

    Private Sub MiseAJourInfosBulle()
        Dim Texte As String

        ' Trimming before padding keeps repeated calls from adding more spaces. A note with text
        ' shows image 0 after eight leading spaces, and an empty note removes both the padding and
        ' the image.
        If RTB_NOTE.Text <> "" Then
            TAB_NOTE.ImageIndex = 0
            Texte = TAB_NOTE.Text
            Texte = Texte.Trim
            Texte = "        " & Texte
            TAB_NOTE.Text = Texte
        Else
            Texte = TAB_NOTE.Text
            TAB_NOTE.Text = Texte.Trim
            TAB_NOTE.ImageIndex = -1
        End If
    End Sub

    Private Sub InitSplitBar()

    End Sub

#End Region

End Class
