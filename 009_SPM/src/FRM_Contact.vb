' Runs an MDI child window that shows, creates or edits one contact, then sends the edits back
' either through the contact web service or to the parent window that owns the contact list. The
' constructor stores the mode, the contact, its list index, the tiers label and the direct-opening
' flag. Load works out the mode from user rights, sets field colours and enabled state, fills the
' country, site and department lists from web services, and then fills the fields from the
' contact. Edits set Changement, but only after ChargementEnCours is cleared at the end of Load.
' Closing and SaveDocument check Changement, ask the user, validate the two required names and
' copy the fields back into Contact. DialogResult then reports the outcome: No when nothing was
' saved, Yes when saved, and Abort when validation fails, the user cancels or the service throws.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports TalvoVia

Imports SPM_Core.Module1

Friend Class FRM_Contact
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

  ''' <summary>
  ''' Each member's integer value is used by GetDroitAcces as a column position in a CATEGORIES
  ''' rights row, so the order here must match that table's column order.
  ''' </summary>
  Enum typedroitacces As Integer
    CREER = 0
    CONSULTER = 1
    MODIFIER = 2
    SUPPRIMER = 3
  End Enum
#Region " Windows Form Designer generated code "
  ''' <summary>
  ''' Starts as the caller's mode, but Load replaces it with Modification or Consultation from the
  ''' user's rights whenever it is not Creation.
  ''' </summary>
  Private m_ModeOuverture As ModeOuverture
  ''' <summary>
  ''' Replaced by the constructor argument, and again by the web service result in
  ''' AfficheInfosContact when the form is opened directly.
  ''' </summary>
  Dim Contact As New TalvoVia.Third.CContact
  ''' <summary>
  ''' The contact's position in the caller's list, -1 when not given; returned unchanged by
  ''' GetindexContact.
  ''' </summary>
  Dim Index As Integer
  ''' <summary>
  ''' Set by TexteChange and cleared after a successful save; Closing and SaveDocument only prompt
  ''' when it is True.
  ''' </summary>
  Dim Changement As Boolean = False
  ''' <summary>
  ''' True for the whole of Load, so that filling fields and lists from code neither marks the form
  ''' dirty nor triggers the site-address prompt.
  ''' </summary>
  Dim ChargementEnCours As Boolean
  ''' <summary>
  ''' True when this form saves through the web service itself; False when a parent window owns the
  ''' contact and is updated instead.
  ''' </summary>
  Public OuvertureDirecte As Boolean
  ''' <summary>
  ''' First and last name as loaded. updateSheetContactParent uses them to find the parent grid row
  ''' even after the user has renamed the contact.
  ''' </summary>
  Dim firstName As String
  Dim lastName As String

  Public Sub New()
    MyBase.New()

  End Sub

  'Ouverture de la page Contact avec le contact à afficher déjà déterminé
  Public Sub New(ByVal ModeOuverture As ModeOuverture, ByVal Contact As Object, Optional ByVal IndexContact As Integer = -1, Optional ByVal CodeNomTiers As String = Nothing, Optional ByVal OuvertureDirecte As Boolean = False)
    ' The contact is typed Object, so any contact class can be passed in. With Option Strict Off
    ' it is converted to the field's type at run time.
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    m_ModeOuverture = ModeOuverture
    Me.Index = IndexContact
    Me.Contact = Contact
    ' Only the exact value " - " is shown as blank. Nothing also passes the test and sets the
    ' label to Nothing, which displays as empty.
    If (CodeNomTiers <> " - ") Then LBL_TIERS.Text = CodeNomTiers Else LBL_TIERS.Text = ""
    Me.OuvertureDirecte = OuvertureDirecte

  End Sub

  ''' <summary>
  ''' Builds a blank contact with ID 0 in Creation mode with direct opening on, so closing saves it
  ''' through webContact.save. It is shown inside the main MDI window with no parent form assigned.
  ''' </summary>
  Public shared Function CreateNew() As FRM_Contact
    Dim Ct As New TalvoVia.Third.CContact
    Ct.IDContact = 0
    CreateNew = New FRM_Contact(ModeOuverture.Creation, Ct, , , True)
    With CreateNew
      .MdiParent = SPM.Module1.m_MDI
      .Show()
    End With
  End Function
  Private Sub FRM_Contact_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
  End Sub
  ''' <summary>
  ''' Finds other contact windows whose first and last names both match this one. The result depends
  ''' on the parent: with the same parent, this new form is disposed and the existing one is reused.
  ''' When both are read-only, the existing one is moved to this parent and reused. Otherwise the
  ''' existing one is closed and the scan continues. It returns True only when this form is shown;
  ''' the Exit Function paths return the default False, and this instance is then disposed.
  ''' </summary>
  Public Function open() As Boolean
    Dim F As Form
    Dim Contact As FRM_Contact
    For Each F In MdiParent.MdiChildren
      If TypeOf F Is FRM_Contact And F IsNot Me Then
        Contact = F
        If Contact.Contact.Nom = Me.Contact.Nom And Contact.Contact.Prenom = Me.Contact.Prenom Then
          If Contact.FenParent Is FenParent Then
            F = Nothing
            Me.Dispose()
            Contact.Activate()
            If Contact.WindowState = FormWindowState.Minimized Then Contact.WindowState = FormWindowState.Normal
            Exit Function
          ElseIf Contact.m_ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation And m_ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation Then
            Contact.FenParent = FenParent
            F = Nothing
            Me.Dispose()
            Contact.Activate()
            If Contact.WindowState = FormWindowState.Minimized Then Contact.WindowState = FormWindowState.Normal
            Exit Function
          Else
            ' Closing the other window runs its Closing handler, so the user may be asked to save
            ' that window first.
            Contact.Close()
          End If
        Else
        End If
      End If
    Next
    F = Nothing
    Me.Show()
    Return True
  End Function
  ''' <summary>
  ''' Looks for rows whose LIBELLE equals the given label and reads the column at position
  ''' CInt(droit). For example, MODIFIER (2) reads the third column. It returns True as soon as one
  ''' matching row holds a true value, and False when no row matches.
  ''' </summary>
  Private Function GetDroitAcces(ByVal LibelleDroitAcces As String, ByVal droit As typedroitacces) As Boolean
    Dim Ligne As DataRow
    Dim i As Integer
    For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
      Ligne = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)

      If Ligne("LIBELLE") = LibelleDroitAcces Then
        If DroitsUtilisateur.Tables("CATEGORIES").Rows(i)(CInt(droit)) Then
          Return True
        End If
      End If
      Ligne = Nothing
    Next
    Return False
  End Function
  ''' <summary>
  ''' The order matters here. Rights must be resolved before InitModeOuverture colours and enables
  ''' the fields. InitCombos must fill the lists before AfficheInfosContact selects items in them.
  ''' </summary>
  Private Sub FRM_Contact_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ChargementEnCours = True
    DebutAttente()

    InitStyle(Me)

    'récupère les droits de l'utilisateurs
    If m_ModeOuverture <> ModeOuverture.Creation Then
      Dim LigneDroits As DataRow
      Dim Libelle As Object
      Dim I As Integer

      For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
        LigneDroits = DroitsUtilisateur.Tables("CATEGORIES").Rows(I)
        Libelle = LigneDroits("LIBELLE")
        Select Case Libelle
          Case "Category_Contact"
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I)("MODIFIER") Then
              m_ModeOuverture = ModeOuverture.Modification
            Else
              m_ModeOuverture = ModeOuverture.Consultation
            End If
        End Select
        LigneDroits = Nothing
      Next
    End If

    InitChampsObligatoires()
    AfficheIcones()
    InitModeOuverture()
    InitCombos()

    ' In creation mode the boxes stay empty and each list keeps its first item.
    If m_ModeOuverture <> ModeOuverture.Creation Then
      AfficheInfosContact()
    End If
    FinAttente()
    ChargementEnCours = False
  End Sub
    ''' <summary>
    ''' Activate brings this window forward so that the prompt clearly belongs to it. DialogResult
    ''' starts as No, meaning nothing was saved. Setting e.Cancel keeps the window open.
    ''' </summary>
    Private Sub FRM_Contact_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    Activate()
    Me.DialogResult = System.Windows.Forms.DialogResult.No
    If Changement Then
      Dim Question As String
      Dim Reponse As DialogResult
      InitErrorProvider()
      ' The add-contact wording is used only when the parent owns a contact being created; every
      ' other case gets the save-before-closing wording.
      If Not OuvertureDirecte And m_ModeOuverture = ModeOuverture.Creation Then
        Question = ressource.GetString("Question_AddContact")
      Else
        Question = ressource.GetString("Question_SaveBeforeClosing")
      End If


      Reponse = MessageBox.Show(Question, ressource.GetString("Title_Contact"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

      If Reponse = System.Windows.Forms.DialogResult.Yes Then

        ' If a required name is missing, the error marks are shown and the close is cancelled with
        ' Abort.
        If VerifChampsObligatoires() Then
          Contact.Nom = TBX_LASTNAME.Text
          Contact.Prenom = TBX_FIRSTNAME.Text
          Contact.Fonction = TBX_FUNCTION.Text
          Contact.Adresse1 = TBX_ADDRESS_1.Text
          Contact.Adresse2 = TBX_ADDRESS_2.Text
          Contact.Adresse3 = TBX_ADDRESS_3.Text
          Contact.ZC = TBX_ZC.Text
          Contact.Ville = TBX_CITY.Text
          Contact.Etat = TBX_STATE.Text
          Contact.Tel = TBX_PHONE.Text
          Contact.Domicile = TBX_HOME.Text
          Contact.Portable = TBX_MOBILE.Text
          Contact.Fax = TBX_FAX.Text
          Contact.Mail = TBX_MAIL.Text

          ' SelectedValue is an Object compared late-bound. After the Delete key clears a list it
          ' is Nothing, which compares as 0: 0 <> -1 is True and CInt(Nothing) gives 0, so 0 is
          ' stored either way.
          If CBX_COUNTRY.SelectedValue <> -1 Then
            Contact.IDPays = CStr(CInt(CBX_COUNTRY.SelectedValue))
          Else
            Contact.IDPays = CStr(0)
          End If

          If CBX_SITE.SelectedValue <> -1 Then
            Contact.IDSite = CInt(CBX_SITE.SelectedValue)
          Else
            Contact.IDSite = 0
          End If

          Contact.NomSite = CBX_SITE.Text
          Contact.SITA = TBX_SITA.Text

          If CBX_DEPARTEMENT.SelectedValue <> -1 Then
            Contact.IDDepartement = CInt(CBX_DEPARTEMENT.SelectedValue)
          Else
            Contact.IDDepartement = 0
          End If

          Contact.Departement = CBX_DEPARTEMENT.Text
          Contact.Note = TBX_NOTE.Text

          DialogResult = System.Windows.Forms.DialogResult.Yes

          ' In direct mode the contact itself goes to modify or save depending on the mode. Any
          ' exception shows its message and stack trace, keeps the window open and sets Abort.
          If OuvertureDirecte Then
            DebutAttente()
            If m_ModeOuverture = ModeOuverture.Modification Then
              Try
                webContact.modify(Contact, User.IDUser)
                DialogResult = System.Windows.Forms.DialogResult.Yes
              Catch ex As Exception
                Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_ModifyingContact"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.Error)
                ErrForm.ShowDialog()
                ErrForm.Dispose()
                e.Cancel = True
                DialogResult = System.Windows.Forms.DialogResult.Abort
              End Try
            ElseIf m_ModeOuverture = ModeOuverture.Creation Then
              Try
                webContact.save(Contact, User.IDUser)
                DialogResult = System.Windows.Forms.DialogResult.Yes
              Catch ex As Exception
                Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_SavingContact"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.Error)
                ErrForm.ShowDialog()
                ErrForm.Dispose()
                e.Cancel = True
                DialogResult = System.Windows.Forms.DialogResult.Abort
              End Try


            End If
            FinAttente()
          Else
            ' When a parent owns the contact, a CContact copy is sent to modify and the parent's
            ' grid row is then rewritten with it. Changement is cleared only when both succeed.
            If m_ModeOuverture = ModeOuverture.Modification Then
              DialogResult = System.Windows.Forms.DialogResult.Yes
              Try
                Dim co As TalvoVia.Third.CContact = ConvertContact(Contact)
                webContact.modify(co, User.IDUser)
                updateSheetContactParent(co)
                Changement = False
              Catch ex As Exception
                Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_ModifyingContact"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.Error)
                ErrForm.ShowDialog()
                ErrForm.Dispose()
                e.Cancel = True
                DialogResult = System.Windows.Forms.DialogResult.Abort
              End Try

            ElseIf m_ModeOuverture = ModeOuverture.Modification Then
              DialogResult = System.Windows.Forms.DialogResult.Yes
              Changement = False
              Try
                Dim CO As TalvoVia.Third.CContact = ConvertContact(Contact)
                webContact.save(CO, User.IDUser)
                updateSheetContactParent(CO)
              Catch ex As Exception
                Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_ModifyingContact"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.Error)
                ErrForm.ShowDialog()
                ErrForm.Dispose()
                e.Cancel = True
                DialogResult = System.Windows.Forms.DialogResult.Abort
              End Try
            End If
          End If
        Else
          e.Cancel = True
          Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End If


      ElseIf Reponse = System.Windows.Forms.DialogResult.Cancel Then
        e.Cancel = True
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort

      End If

    End If
  End Sub
#Region "Update Sheet des Parent "
  ''' <summary>
  ''' Finds the contact grid on the parent window by the parent's full type name. For quotations it
  ''' also sets the parent's ChangementContact flag. For RFQs it uses the grid in the selected tab's
  ''' first control. The string comparison is exact and case-sensitive, so each string must match
  ''' the full type name character for character. An unmatched parent leaves sheet as Nothing and
  ''' nothing is written.
  ''' </summary>
  Private Sub updateSheetContactParent(ByRef co As TalvoVia.Third.CContact)
    Dim Fenetre As String = FenParent.GetType.ToString

    Dim sheet As FarPoint.Win.Spread.SheetView
    Dim col As String
    Dim i, rows As Integer

    Select Case Fenetre
      Case "SPM.FRM_CUSTOMER"
        sheet = CType(FenParent, FRM_CUSTOMER).FPS_CONTACT_Sheet1
        col = "FPS_COL_CUSTOMER_CONTACT_"
      Case "SPM.FRM_QUOTATION"
        sheet = CType(FenParent, FRM_QUOTATION).FPS_CONTACT_Sheet1
        col = "FPS_COL_QUOTATION_CONTACT_"
        CType(FenParent, FRM_QUOTATION).ChangementContact = True
      Case "SPM.FRM_REQUISITION"
        sheet = CType(FenParent, FRM_REQUISITION).FPS_CONTACT_Sheet1
        col = "FPS_COL_REQUISITION_CONTACT_"
      Case "SPM.FRM_Vendor"
        sheet = CType(FenParent, FRM_VENDOR).FPS_CONTACT_Sheet1
        col = "FPS_COL_VENDOR_CONTACT_"
      Case "SPM.FRM_Site"
        sheet = CType(FenParent, FRM_Site).FPS_CONTACT_Sheet1
        col = "FPS_COL_SITE_CONTACT_"
      Case "SPM.FRM_Store"
        sheet = CType(FenParent, FRM_Store).FPS_CONTACT_Sheet1
        col = "FPS_COL_STORE_CONTACT_"
      Case "SPM.FRM_FORWARDAGENT"
        sheet = CType(FenParent, FRM_ForwardAgent).FPS_CONTACT_Sheet1
        col = "FPS_COL_FORWARDAGENT_CONTACT_"
      Case "SPM.FRM_RFQ"
        i = (CType(FenParent, FRM_RFQ)).TAB_RFQ.SelectedIndex
        sheet = CType(CType(FenParent, FRM_RFQ).TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).FPS_CONTACT_Sheet1
        col = "FPS_COL_RFQ_CONTACT_"
      Case "SPM.FRM_PO"
        sheet = CType(FenParent, FRM_PO).CTU_PO.FPS_CONTACT_Sheet1
        col = "FPS_COL_PO_CONTACT_"
      Case Else
    End Select

    If sheet Is Nothing Then
    Else
      ' The row is matched on column 2 against the loaded first name and column 1 against the
      ' loaded last name. The last matching row wins, and -1 means no row matched, in which case
      ' the grid is left unchanged.
      rows = -1
      For i = 0 To sheet.Rows.Count - 1
        If (sheet.Cells(i, 2).Value = firstName) And (sheet.Cells(i, 1).Value = lastName) Then
          rows = i
        End If
      Next
      If rows = -1 Then
        Exit Sub
      Else
        ' The grid layout written here is: 1 last name, 2 first name, 3 phone, 4 mobile, 5 fax, 6
        ' mail, 7 SITA, 8 default flag, 9 function, 10 department. Column 0 is left untouched.
        sheet.Cells(rows, 1).Value = co.Nom
        sheet.Cells(rows, 2).Value = co.Prenom
        sheet.Cells(rows, 3).Value = co.Tel
        sheet.Cells(rows, 4).Value = co.Portable
        sheet.Cells(rows, 5).Value = co.Fax
        sheet.Cells(rows, 6).Value = co.Mail
        sheet.Cells(rows, 7).Value = co.SITA
        sheet.Cells(rows, 8).Value = co.Defaut
        sheet.Cells(rows, 9).Value = co.Fonction
        sheet.Cells(rows, 10).Value = co.Departement

      End If

    End If

  End Sub
#End Region

  ''' <summary>
  ''' Builds a fresh CContact by copying each listed property from the form's Contact field,
  ''' including Defaut and IDTiers, which the form never edits. Every caller passes that same field
  ''' as the argument. The Select Case casts every listed type name to the same CContact type.
  ''' </summary>
  Private Function ConvertContact(ByVal ContactToConvert As Object) As TalvoVia.Third.CContact
    Dim typeContact As String
    typeContact = Contact.GetType.ToString
    Dim madapters As New TalvoVia.Third.CContact
    Select Case typeContact
      Case "SPM.Third.CContact"
        Contact = CType(Contact, TalvoVia.Third.CContact)
      Case "SPM.WSQuotation.CContact"
        Contact = CType(Contact, TalvoVia.Third.CContact)
      Case "SPM.WSRequisition.CContact"
        Contact = CType(Contact, TalvoVia.Third.CContact)
      Case "SPM.WSRFQ.CContact"
        Contact = CType(Contact, TalvoVia.Third.CContact)
      Case "SPM.WSPO.CContact"
        Contact = CType(Contact, TalvoVia.Third.CContact)
      Case "SPM.WSSite.CContact"
        Contact = CType(Contact, TalvoVia.Third.CContact)
      Case "SPM.WSStore.CContact"
        Contact = CType(Contact, TalvoVia.Third.CContact)
      Case "SPM.Third.CContact"
        Contact = CType(Contact, TalvoVia.Third.CContact)
      Case "SPM.Third.CContact"
        Contact = CType(Contact, TalvoVia.Third.CContact)
    End Select
    madapters.Adresse1 = Contact.Adresse1
    madapters.Adresse2 = Contact.Adresse2
    madapters.Adresse3 = Contact.Adresse3
    madapters.Defaut = Contact.Defaut
    madapters.Departement = Contact.Departement
    madapters.Domicile = Contact.Domicile
    madapters.Etat = Contact.Etat
    madapters.Fax = Contact.Fax
    madapters.Fonction = Contact.Fonction
    madapters.IDContact = Contact.IDContact
    madapters.IDDepartement = Contact.IDDepartement
    madapters.IDPays = Contact.IDPays
    madapters.IDSite = Contact.IDSite
    madapters.IDTiers = Contact.IDTiers
    madapters.Mail = Contact.Mail
    madapters.Nom = Contact.Nom
    madapters.NomSite = Contact.NomSite
    madapters.Note = Contact.Note
    madapters.Portable = Contact.Portable
    madapters.Prenom = Contact.Prenom
    madapters.SITA = Contact.SITA
    madapters.Tel = Contact.Tel
    madapters.Ville = Contact.Ville
    madapters.ZC = Contact.ZC
    Return madapters
  End Function

  Private Sub PCT_MAIL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PCT_MAIL.Click
    ' Passes whatever address is typed, including an empty one, to OuvreMail.
    OuvreMail(TBX_MAIL.Text)
  End Sub

  ''' <summary>
  ''' Only user changes count, because of ChargementEnCours, and only index 0 is excluded. On Yes,
  ''' the selected site's coordinates are fetched by its ID and copied into the address fields.
  ''' These field changes go through TexteChange, so the form becomes dirty.
  ''' </summary>
  Private Sub CBX_SITE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged
    If Not ChargementEnCours Then
      If CBX_SITE.SelectedIndex > 0 Then
        If MessageBox.Show(ressource.GetString("Question_UseSiteInfos"), ressource.GetString("Title_Contact"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
          DebutAttente()
          Try
            Dim Coord As TalvoVia.Third.CCoordonnees
            Coord = webCoord.getInfo(CInt(CBX_SITE.SelectedValue))
            TBX_ADDRESS_1.Text = Coord.Adresse1
            TBX_ADDRESS_2.Text = Coord.Adresse2
            TBX_ADDRESS_3.Text = Coord.Adresse3
            TBX_ZC.Text = Coord.ZC
            TBX_CITY.Text = Coord.Ville
            TBX_STATE.Text = Coord.Etat
            ' Selects each country in turn until its value equals the site's country. If none
            ' matches, the last item stays selected. A country ID of 0 leaves the current country
            ' alone.
            If Coord.IDPays <> 0 Then
              Dim o As Object
              For Each o In CBX_COUNTRY.Items
                CBX_COUNTRY.SelectedItem = o
                If CBX_COUNTRY.SelectedValue = Coord.IDPays Then
                  Exit For
                End If
              Next
            End If
          Catch ex As Exception
            Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.Error)
            ErrForm.ShowDialog()
            ErrForm.Dispose()
          End Try
          FinAttente()
        End If
      End If
    End If
  End Sub

  Private Sub TBX_CODE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_LASTNAME.KeyPress, TBX_ADDRESS_3.KeyPress, TBX_ADDRESS_2.KeyPress, TBX_FUNCTION.KeyPress, TBX_MOBILE.KeyPress, TBX_FAX.KeyPress, TBX_FIRSTNAME.KeyPress, TBX_ADDRESS_1.KeyPress, TBX_ZC.KeyPress, TBX_CITY.KeyPress, TBX_HOME.KeyPress, TBX_PHONE.KeyPress, TBX_STATE.KeyPress, TBX_MAIL.KeyPress
    ' Drops typed double-quote characters in the listed boxes. Text that is pasted in does not go
    ' through KeyPress.
    If e.KeyChar = Chr(34) Then
      e.Handled = True
    End If
  End Sub

  ''' <summary>
  ''' Fills each list in its own Try, so one failing service does not stop the others. Only
  ''' SoapException is caught; any other exception leaves this method and Load. FillStructureCombo
  ''' receives the source ID and label column names, and its output is bound through the ID and
  ''' Libelle members.
  ''' </summary>
  Private Sub InitCombos()
    Dim dspays As New DataSet

    Try

      dspays = webPays.getListeVisible()
      CBX_COUNTRY.DisplayMember = "Libelle"
      CBX_COUNTRY.ValueMember = "ID"
      CBX_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", dspays.Tables(0))
      CBX_COUNTRY.SelectedIndex = 0

    Catch ex As System.Web.Services.Protocols.SoapException
      Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingCountriesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CountriesList"), FRM_Erreur.MessageErreurIcone.Error)
      ErrForm.ShowDialog()
      ErrForm.Dispose()
    End Try

    Dim i As Integer
    Try

      ' Sites are fetched for the contact's IDTiers, so in creation mode they depend on the
      ' IDTiers the caller set.
      dspays = webCoord.getListeSites(Contact.IDTiers)
            For i = 0 To dspays.Tables(0).Rows.Count - 1
                ' Rows with an empty site name get the main-site label, so that entry is not blank
                ' in the list.
                If dspays.Tables(0).Rows(i)("NOMSITE") = "" Then dspays.Tables(0).Rows(i)("NOMSITE") = ressource.GetString("Various_MainSite")
            Next
      CBX_SITE.DisplayMember = "Libelle"
      CBX_SITE.ValueMember = "ID"
      CBX_SITE.DataSource = FillStructureCombo("IDCOORD", "NOMSITE", dspays.Tables(0))
      ' Runs while ChargementEnCours is True, so this selection raises neither the site prompt nor
      ' the dirty flag.
      CBX_SITE.SelectedIndex = 0

    Catch ex As System.Web.Services.Protocols.SoapException
      Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingContactSitesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.Error)
      ErrForm.ShowDialog()
      ErrForm.Dispose()
    End Try


    'Fonction
    Try


      dspays = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Fonction)
      CBX_DEPARTEMENT.DisplayMember = "Libelle"
      CBX_DEPARTEMENT.ValueMember = "ID"
      CBX_DEPARTEMENT.DataSource = FillStructureCombo("IDDEPARTEMENT", "LIBELLE", dspays.Tables(0))
      CBX_DEPARTEMENT.SelectedIndex = 0

    Catch ex As System.Web.Services.Protocols.SoapException
      Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingDepartmentsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.Error)
      ErrForm.ShowDialog()
      ErrForm.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' On a SoapException the error is shown and the contact passed in is displayed instead. The
  ''' title grows by " -- first last". This method runs once per Load.
  ''' </summary>
  Private Sub AfficheInfosContact()
    Dim Pays As Object
    Dim Site As Object
    Dim Departement As Object
    If OuvertureDirecte Then
      Try
        'Si on a commencé avec la méthode getAll (ex Varchar indicator) et qu'on voudrait 
        'ramener les infos et PAS les modifier alors il faut faire getInfos pour obtenir 
        'un Contact de base et pas un array de varchar indicator 
        'getAll(), renvoie des Array de varchar indicator qui obligent à mettre des 
        'All(0) à tous les points du code où sont utilisés les Object Contact
        Contact = webContact.getInfos(Contact.IDContact)
      Catch ex As System.Web.Services.Protocols.SoapException
        Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingContactInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.Error)
        ErrForm.ShowDialog()
        ErrForm.Dispose()
      End Try
    End If
    Me.Text = Me.Text & " -- " & Contact.Prenom & " " & Contact.Nom
    firstName = Contact.Prenom
    lastName = Contact.Nom

    TBX_LASTNAME.Text = Contact.Nom
    TBX_FIRSTNAME.Text = Contact.Prenom
    TBX_ADDRESS_1.Text = Contact.Adresse1
    TBX_ADDRESS_2.Text = Contact.Adresse2
    TBX_ADDRESS_3.Text = Contact.Adresse3
    TBX_ZC.Text = Contact.ZC
    TBX_CITY.Text = Contact.Ville
    TBX_STATE.Text = Contact.Etat
    TBX_FUNCTION.Text = Contact.Fonction
    TBX_PHONE.Text = Contact.Tel
    TBX_HOME.Text = Contact.Domicile
    TBX_MOBILE.Text = Contact.Portable
    TBX_FAX.Text = Contact.Fax
    TBX_MAIL.Text = Contact.Mail
    TBX_SITA.Text = Contact.SITA
    TBX_NOTE.Text = Contact.Note

    ' Each list is searched by selecting items one by one until the value matches the contact's
    ' ID. An ID of 0 keeps the first item, and an unmatched ID leaves the last item selected.
    If Contact.IDPays <> 0 Then
      For Each Pays In CBX_COUNTRY.Items
        CBX_COUNTRY.SelectedItem = Pays
        If CBX_COUNTRY.SelectedValue = Contact.IDPays Then Exit For
      Next
    End If

    If Contact.IDSite <> 0 Then
      For Each Site In CBX_SITE.Items
        CBX_SITE.SelectedItem = Site
        If CBX_SITE.SelectedValue = Contact.IDSite Then Exit For
      Next
    End If

    If Contact.IDDepartement <> 0 Then
      For Each Departement In CBX_DEPARTEMENT.Items
        CBX_DEPARTEMENT.SelectedItem = Departement
        If CBX_DEPARTEMENT.SelectedValue = Contact.IDDepartement Then Exit For
      Next
    End If
  End Sub

  ''' <summary>
  ''' Clears the marks left by an earlier failed validation before the next check runs.
  ''' </summary>
  Private Sub InitErrorProvider()
    ErrorProvider.SetError(TBX_LASTNAME, "")
    ErrorProvider.SetError(TBX_FIRSTNAME, "")
  End Sub

  ''' <summary>
  ''' Both fields are checked before returning, so both can be marked at once. A value of only
  ''' spaces counts as filled.
  ''' </summary>
  Private Function VerifChampsObligatoires() As Boolean

    Dim valid As Boolean = True

    If TBX_LASTNAME.Text = "" Then
      ErrorProvider.SetError(TBX_LASTNAME, ressource.GetString("Various_FieldCompulsory"))
      valid = False
    End If

    If TBX_FIRSTNAME.Text = "" Then
      ErrorProvider.SetError(TBX_FIRSTNAME, ressource.GetString("Various_FieldCompulsory"))
      valid = False
    End If

    Return valid

  End Function

  ''' <summary>
  ''' Passes False to InhibeRecursifChamps in consultation and True in the other modes. The
  ''' background colour follows the same three modes.
  ''' </summary>
  Private Sub InitModeOuverture()
    Select Case m_ModeOuverture
      Case SPM_Core.Module1.ModeOuverture.Consultation
        InhibeRecursifChamps(Me, False)
        InitBackgroundColor(Me, Constantes.K_COLOR_FORM_VIEWMODE)
      Case Else
        InhibeRecursifChamps(Me, True)
        If m_ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
          InitBackgroundColor(Me, Constantes.K_COLOR_FORM_CREATIONMODE)
        Else
          InitBackgroundColor(Me, Constantes.K_COLOR_FORM_MODIFICATIONMODE)
        End If
    End Select
  End Sub

  ''' <summary>
  ''' Any edit in the listed controls marks the form dirty once loading is over. Changing the site
  ''' also runs CBX_SITE_SelectedIndexChanged.
  ''' </summary>
  Private Sub TexteChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      TBX_LASTNAME.TextChanged, TBX_FIRSTNAME.TextChanged, TBX_ADDRESS_1.TextChanged, _
      TBX_ADDRESS_2.TextChanged, TBX_ADDRESS_3.TextChanged, TBX_ZC.TextChanged, _
      TBX_CITY.TextChanged, TBX_HOME.TextChanged, TBX_PHONE.TextChanged, TBX_MOBILE.TextChanged, _
      TBX_FAX.TextChanged, TBX_STATE.TextChanged, TBX_MAIL.TextChanged, _
      TBX_FUNCTION.TextChanged, CBX_COUNTRY.SelectedIndexChanged, _
      CBX_SITE.SelectedIndexChanged, TBX_SITA.TextChanged, CBX_DEPARTEMENT.SelectedIndexChanged, _
      TBX_NOTE.TextChanged
    If Not ChargementEnCours Then
      Changement = True
    End If
  End Sub

  Private Sub AfficheIcones()
    AjouteIcones(Me.PCT_MAIL)
  End Sub
  Private Sub InitChampsObligatoires()
    TBX_LASTNAME.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    TBX_FIRSTNAME.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
  End Sub

  Private Sub CBX_COUNTRY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_COUNTRY.KeyDown
    ' Clears the country selection. A later save then stores 0, as traced in the save code.
    If e.KeyCode = Keys.Delete Then
      CBX_COUNTRY.SelectedIndex = -1
      CBX_COUNTRY.SelectedIndex = -1
    End If
  End Sub

  Private Sub CBX_SITE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_SITE.KeyDown
    If e.KeyCode = Keys.Delete Then
      CBX_SITE.SelectedIndex = -1
      CBX_SITE.SelectedIndex = -1
    End If
  End Sub

#End Region
#Region "Interface"
  ''' <summary>
  ''' Lets the parent read back the edited contact after the window closes.
  ''' </summary>
  Public ReadOnly Property GetContact() As Object
    Get
      Return Me.Contact
    End Get
  End Property
  Public ReadOnly Property GetindexContact() As Integer
    Get
      Return Me.Index
    End Get
  End Property
  ''' <summary>
  ''' Returns the mode as an Integer; after Load this is the rights-adjusted mode.
  ''' </summary>
  Public ReadOnly Property GetModeOuverture() As Integer
    Get
      Return m_ModeOuverture
    End Get
  End Property
#End Region
#Region "I_MdiDocument Implementation"
  ''' <summary>
  ''' Must be set before open, SaveDocument or updateSheetContactParent runs, because each calls
  ''' FenParent.GetType or compares against it.
  ''' </summary>
  Private FenParent As System.Windows.Forms.Form
  Public WriteOnly Property FenetreParent() As System.Windows.Forms.Form
    Set(ByVal Value As System.Windows.Forms.Form)
      FenParent = Value

    End Set
  End Property
  ''' <summary>
  ''' Returns fixed values: no cancel, print or refresh, but the menu is enabled. The matching empty
  ''' methods below do nothing.
  ''' </summary>
  Public ReadOnly Property CanBeCancel() As Object
    Get
      Return False

    End Get
  End Property
  Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
    Get
      Return False

    End Get
  End Property
  Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
    Get
      Return False

    End Get
  End Property
  Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument

  End Sub
  Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
    Get
      Return True

    End Get
  End Property
  Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument

  End Sub
  Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument

  End Sub
  ''' <summary>
  ''' Saves without closing the window. When a parent owns the contact, a Yes answer validates,
  ''' copies the fields into Contact and hands the form to the parent's FRM_CONTACT_Closing. Any
  ''' other answer falls through to the general prompt below, so the user is asked again. For direct
  ''' opening only the general prompt is shown.
  ''' </summary>
  Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
    Activate()
    Me.DialogResult = System.Windows.Forms.DialogResult.No
    If Changement Then
      If Not OuvertureDirecte Then

        Dim Question1 As String
        Dim Reponse1 As DialogResult
        Question1 = ressource.GetString("Question_Save")
        Reponse1 = MessageBox.Show(Question1, ressource.GetString("Title_Contact"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If Reponse1 = System.Windows.Forms.DialogResult.Yes Then
          InitErrorProvider()
          If Not VerifChampsObligatoires() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            Exit Sub
          End If

          Contact.Nom = TBX_LASTNAME.Text
          Contact.Prenom = TBX_FIRSTNAME.Text
          Contact.Fonction = TBX_FUNCTION.Text
          Contact.Adresse1 = TBX_ADDRESS_1.Text
          Contact.Adresse2 = TBX_ADDRESS_2.Text
          Contact.Adresse3 = TBX_ADDRESS_3.Text
          Contact.ZC = TBX_ZC.Text
          Contact.Ville = TBX_CITY.Text
          Contact.Etat = TBX_STATE.Text
          Contact.Tel = TBX_PHONE.Text
          Contact.Domicile = TBX_HOME.Text
          Contact.Portable = TBX_MOBILE.Text
          Contact.Fax = TBX_FAX.Text
          Contact.Mail = TBX_MAIL.Text

          If CBX_COUNTRY.SelectedValue <> -1 Then
            Contact.IDPays = CStr(CInt(CBX_COUNTRY.SelectedValue))
          Else
            Contact.IDPays = CStr(0)
          End If

          If CBX_SITE.SelectedValue <> -1 Then
            Contact.IDSite = CInt(CBX_SITE.SelectedValue)
          Else
            Contact.IDSite = 0
          End If

          Contact.NomSite = CBX_SITE.Text
          Contact.SITA = TBX_SITA.Text

          If CBX_DEPARTEMENT.SelectedValue <> -1 Then
            Contact.IDDepartement = CInt(CBX_DEPARTEMENT.SelectedValue)
          Else
            Contact.IDDepartement = 0
          End If

          Contact.Departement = CBX_DEPARTEMENT.Text
          Contact.Note = TBX_NOTE.Text

          'qd il y a un contact parent au form
          Dim ResultSwitchParent As String
          ' The type name is lowercased here, so this match ignores case. For example, a full name
          ' of SPM.FRM_Vendor becomes spm.frm_vendor and matches.
          ResultSwitchParent = FenParent.GetType.ToString.ToLower


          DialogResult = System.Windows.Forms.DialogResult.Yes

          Select Case ResultSwitchParent
            Case "spm.frm_customer"
              Dim fr As FRM_CUSTOMER = CType(Me.FenParent, FRM_CUSTOMER)

              fr.FRM_CONTACT_Closing(Me, Nothing)

            Case "spm.frm_quotation"
              Dim fr As FRM_QUOTATION = CType(Me.FenParent, FRM_QUOTATION)

              fr.FRM_CONTACT_Closing(Me, Nothing)

            Case "spm.frm_requisition"
              Dim fr As FRM_REQUISITION = CType(Me.FenParent, FRM_REQUISITION)
              fr.FRM_CONTACT_Closing(Me, Nothing)
            Case "spm.frm_forwardagent"
              Dim fr As FRM_ForwardAgent = CType(Me.FenParent, FRM_ForwardAgent)
              fr.FRM_CONTACT_Closing(Me, Nothing)
            Case "spm.frm_vendor"
              Dim fr As FRM_VENDOR = CType(Me.FenParent, FRM_VENDOR)
              fr.FRM_CONTACT_Closing(Me, Nothing)

            Case "spm.frm_store"
              Dim fr As FRM_Store = CType(Me.FenParent, FRM_Store)
              fr.FRM_CONTACT_Closing(Me, Nothing)

            Case "spm.frm_site"
              Dim fr As FRM_Site = CType(Me.FenParent, FRM_Site)
              fr.FRM_CONTACT_Closing(Me, Nothing)

            Case "spm.frm_po"
              Dim fr As FRM_PO = CType(Me.FenParent, FRM_PO)
              fr.CTU_PO.FRM_CONTACT_Closing(Me, Nothing)

            Case "spm.frm_rfq"
              Dim fr As FRM_RFQ = CType(Me.FenParent, FRM_RFQ)
              ' The RFQ tab is chosen by the parent's activeRFQ index, not by the tab control's
              ' SelectedIndex.
              CType(fr.TAB_RFQ.TabPages(fr.activeRFQ).Controls(0), CTabRFQ).FRM_CONTACT_Closing(Me, Nothing)


            ' An unknown parent type gets DialogResult Cancel, but Changement is still cleared
            ' below.
            Case Else
              Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
          End Select


          Changement = False
          Exit Sub
        End If
      End If


      Dim Question As String
      Dim Reponse As DialogResult
      InitErrorProvider()
      ' After Yes and validation, only direct opening calls the service. Otherwise DialogResult is
      ' set to Yes and Changement stays True. Only SoapException is caught here, and the window is
      ' never closed or cancelled.
      If Not OuvertureDirecte And m_ModeOuverture = ModeOuverture.Creation Then
        Question = ressource.GetString("Question_AddContact")
      Else
        Question = ressource.GetString("Question_Save")
      End If


      Reponse = MessageBox.Show(Question, ressource.GetString("Title_Contact"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
      If Reponse = System.Windows.Forms.DialogResult.Yes Then

        If VerifChampsObligatoires() Then
          Contact.Nom = TBX_LASTNAME.Text
          Contact.Prenom = TBX_FIRSTNAME.Text
          Contact.Fonction = TBX_FUNCTION.Text
          Contact.Adresse1 = TBX_ADDRESS_1.Text
          Contact.Adresse2 = TBX_ADDRESS_2.Text
          Contact.Adresse3 = TBX_ADDRESS_3.Text
          Contact.ZC = TBX_ZC.Text
          Contact.Ville = TBX_CITY.Text
          Contact.Etat = TBX_STATE.Text
          Contact.Tel = TBX_PHONE.Text
          Contact.Domicile = TBX_HOME.Text
          Contact.Portable = TBX_MOBILE.Text
          Contact.Fax = TBX_FAX.Text
          Contact.Mail = TBX_MAIL.Text

          If CBX_COUNTRY.SelectedValue <> -1 Then
            Contact.IDPays = CStr(CInt(CBX_COUNTRY.SelectedValue))
          Else
            Contact.IDPays = CStr(0)
          End If

          If CBX_SITE.SelectedValue <> -1 Then
            Contact.IDSite = CInt(CBX_SITE.SelectedValue)
          Else
            Contact.IDSite = 0
          End If

          Contact.NomSite = CBX_SITE.Text
          Contact.SITA = TBX_SITA.Text

          If CBX_DEPARTEMENT.SelectedValue <> -1 Then
            Contact.IDDepartement = CInt(CBX_DEPARTEMENT.SelectedValue)
          Else
            Contact.IDDepartement = 0
          End If

          Contact.Departement = CBX_DEPARTEMENT.Text
          Contact.Note = TBX_NOTE.Text

          DialogResult = System.Windows.Forms.DialogResult.Yes

          If OuvertureDirecte Then
            DebutAttente()
            If m_ModeOuverture = ModeOuverture.Modification Then
              Try
                webContact.modify(Contact, User.IDUser)
                DialogResult = System.Windows.Forms.DialogResult.Yes
                Changement = False
              Catch ex As System.Web.Services.Protocols.SoapException
                Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_ModifyingContact"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.Error)
                ErrForm.ShowDialog()
                ErrForm.Dispose()
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
              End Try
            ElseIf m_ModeOuverture = ModeOuverture.Creation Then
              Try
                webContact.save(Contact, User.IDUser)
                DialogResult = System.Windows.Forms.DialogResult.Yes
                Changement = False
              Catch ex As System.Web.Services.Protocols.SoapException
                Dim ErrForm As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_SavingContact"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.Error)
                ErrForm.ShowDialog()
                ErrForm.Dispose()
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
              End Try


            End If
            FinAttente()
          End If

        Else
          Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End If


      ElseIf Reponse = System.Windows.Forms.DialogResult.Cancel Then

        Me.DialogResult = System.Windows.Forms.DialogResult.Abort

      End If

    End If
  End Sub

#End Region
#Region "Togolez Dedans petites tiges"

  ''' <summary>
  ''' Close raises the Closing event, so unsaved edits are offered for saving there.
  ''' </summary>
  Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
    Me.Close()
  End Sub


#End Region
End Class
