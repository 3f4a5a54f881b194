' Edits or displays one user account in an MDI child window: the group combo and a site grid with
' check boxes are filled from web services, and outside creation mode the fields are filled from
' the Utilisateur object. Load runs with Chargement set, so the change handlers ignore filling and
' only later edits raise Changement. On closing, a pending change prompts a save. When the user
' confirms and validation passes, the fields and ticked sites are copied back into Utilisateur and
' DialogResult becomes Yes. The form itself makes no service call to store the user. open() reuses
' any window already showing the same IDUser instead of showing a second one.
Imports System.Web.Services.Protocols
Imports SPM_Core.Module1
Imports TalvoVia.CUser
Imports TalvoVia.CGroup
Imports TalvoVia.CSite

Public Class FRM_User
  Inherits System.Windows.Forms.Form

#Region " Déclaration et propriétés "

#Region " Déclaration des variables "

  ''' <summary>
  ''' Opening mode given to the constructor; open() may copy it onto an existing window for the same
  ''' user.
  ''' </summary>
  Private Mode As SPM_Core.Module1.ModeOuverture
  ''' <summary>
  ''' Group to preselect in the combo; -1, the constructor default, leaves the combo's own
  ''' selection.
  ''' </summary>
  Private Groupe As Integer
  ''' <summary>
  ''' Set by the change handlers once loading is over; FRM_User_Closing asks to save only when it is
  ''' True.
  ''' </summary>
  Private Changement As Boolean = False
  ''' <summary>
  ''' True for the whole of FRM_User_Load, so filling controls there does not count as a user
  ''' change.
  ''' </summary>
  Private Chargement As Boolean

#End Region

#Region " Déclaration des constantes "

  'CONSTANTES

  ' Spread 
  Const FPS_COL_SITE_IDSITE As Integer = 0
  ''' <summary>
  ''' Cell positions in the site grid; MiseEnFormeSpread, VerifChampsObligatoires, AfficheInfos and
  ''' FRM_User_Closing all read cells through these indices.
  ''' </summary>
  Const FPS_COL_SITE_CHECKED As Integer = 1
  Const FPS_COL_SITE_CODE As Integer = 2
  Const FPS_COL_SITE_NOM As Integer = 3

#End Region

#Region " Déclaration des objets "

  Private Utilisateur As New TalvoVia.CUser

#End Region

#Region " Déclaration des propriétés "

  Public ReadOnly Property GetModeOuverture() As Integer
    Get
      Return Mode
    End Get
  End Property

  Public ReadOnly Property GetNomPrenom() As String
    Get
      ' Gives "first last", with a single space between them.
      GetNomPrenom = Utilisateur.Prenom & " " & Utilisateur.Nom
    End Get
  End Property

  ''' <summary>
  ''' Must be assigned before the form loads, because AfficheInfos reads this object and open()
  ''' compares its IDUser.
  ''' </summary>
  Public Property GetSetUtilisateur() As TalvoVia.CUser
    Get
      Return Utilisateur
    End Get
    Set(ByVal value As TalvoVia.CUser)
      Utilisateur = value
    End Set
  End Property

#End Region

#End Region

#Region " Constructeur "

  ''' <summary>
  ''' IDGroupe defaults to -1, which InitCombo reads as no preselected group.
  ''' </summary>
  Public Sub New(ByVal ModeOuverture As Integer, Optional ByVal IDGroupe As Integer = -1)

    InitializeComponent()

    Mode = ModeOuverture
    Groupe = IDGroupe

  End Sub

#End Region

#Region " Private shared "

  Private Sub FRM_User_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    Exit Sub
  End Sub

#End Region

#Region " Fonctions publiques "

  ''' <summary>
  ''' Needs MdiParent and Utilisateur set first. If another FRM_User shows the same IDUser, that
  ''' window takes this mode, this one is disposed, and the result stays False. Otherwise the form
  ''' is shown and True is returned.
  ''' </summary>
  Function open() As Boolean

    Dim Win As Form
    Dim WinUser As FRM_User

    For Each Win In MyBase.MdiParent.MdiChildren

      If TypeOf Win Is FRM_User And Win IsNot Me Then

        WinUser = Win

        If WinUser.Utilisateur.IDUser = Utilisateur.IDUser Then

          ' A mode change on the existing window means its fields must be re-enabled or locked and
          ' recoloured through InitModeOuverture.
          If WinUser.Mode <> Me.Mode Then

            WinUser.Mode = Me.Mode
            WinUser.InitModeOuverture()
            Win = Nothing

            Me.Dispose()

            WinUser.Activate()

            Exit Function

          Else

            Win = Nothing

            Me.Dispose()

            WinUser.Activate()

            Exit Function

          End If

        End If

      End If

    Next

    Win = Nothing

    Me.Show()

    open = True

  End Function

#End Region

#Region " Chargement "

#Region " Fenetre "

  Private Sub FRM_User_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' Déclaration des variables
    ' Propriétés
    ' Initialisations
    '----------------
    Chargement = True
    ' Style and grid layout come before InitCombo binds data. AfficheInfos runs last because
    ' selecting the group and ticking sites needs the combo items and grid rows to exist.
    DebutAttente()

    InitStyle(Me)
    InitChampsObligatoires()
    MiseEnFormeSpread()
    InitModeOuverture()
    InitCombo()

    If Mode <> ModeOuverture.Creation Then
      AfficheInfos()
    End If
    FinAttente(False)
    Chargement = False

  End Sub

  Private Sub FRM_User_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    ' Déclaration des variables
    Dim IndexSpread As Integer

    ' Propriétés
    ' Initialisations

    Activate()
    ' Without pending changes the close goes ahead and DialogResult is not touched.
    If Changement Then
      If MessageBox.Show(ressource.GetString("Question_SaveUser"), ressource.GetString("Title_User"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
        InitErrorProvider()
        ' Invalid input cancels the close and sets DialogResult to Abort, so the user can correct
        ' the highlighted fields.
        If VerifChampsObligatoires() Then
          Utilisateur.Nom = TBX_LASTNAME.Text
          Utilisateur.Prenom = TBX_FIRSTNAME.Text
          Utilisateur.Mail = TBX_EMAIL.Text
          Utilisateur.Login = TBX_LOGIN.Text
          ' AfficheInfos puts the stored password value in the box, so unchanged text equals
          ' Utilisateur.Password and is not passed through EncryptData a second time; only newly
          ' typed text is.
          If TBX_PASSWORD.Text <> Utilisateur.Password Then
            Utilisateur.Password = EncryptData(TBX_PASSWORD.Text)
          End If
          Utilisateur.IDGroupe = CBX_GROUP.SelectedValue
          Utilisateur.PersonnalData = CHB_PERSONNALDATA.Checked
          Utilisateur.ExchangeRate = CHB_EXCHANGERATE.Checked
          Utilisateur.Active = Not CHB_DISABLE.Checked
          Utilisateur.Commercial = CHB_SALESPERSON.Checked
          ' VerifChampsObligatoires has already rejected non-numeric text, so the conversion gets
          ' either a numeric string or the empty case, which stores 0.
          If TBX_COMMISSION.Text <> "" Then
            Utilisateur.Commission = Convert.ToDecimal(TBX_COMMISSION.Text)
          Else
            Utilisateur.Commission = 0
          End If

          DialogResult = System.Windows.Forms.DialogResult.Yes

          ' Sites is rebuilt from the grid, growing by one slot for each ticked row. For example,
          ' ticked rows with IDs 5 and 9 give New Integer(0) holding 5, then ReDim Preserve to
          ' upper bound 1 holding 9, so Sites is {5, 9}. Validation requires at least one tick, so
          ' Sites is never left Nothing here.
          Utilisateur.Sites = Nothing
          For IndexSpread = 0 To FPS_SITES_Sheet1.RowCount - 1
            If CBool(FPS_SITES_Sheet1.Cells(IndexSpread, FPS_COL_SITE_CHECKED).Value) Then
              If Utilisateur.Sites Is Nothing Then
                Utilisateur.Sites = New Integer(0) {}
              Else
                ReDim Preserve Utilisateur.Sites(Utilisateur.Sites.GetUpperBound(0) + 1)
              End If

              Utilisateur.Sites(Utilisateur.Sites.GetUpperBound(0)) = FPS_SITES_Sheet1.Cells(IndexSpread, FPS_COL_SITE_IDSITE).Value
            End If
          Next

          DialogResult = System.Windows.Forms.DialogResult.Yes


        Else
          e.Cancel = True
          DialogResult = Windows.Forms.DialogResult.Abort
        End If
      Else
        DialogResult = Windows.Forms.DialogResult.No
      End If
    End If

  End Sub

#End Region

#Region " Interface "

  Private Sub TBX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_LASTNAME.KeyPress, TBX_FIRSTNAME.KeyPress
    ' Blocks the double-quote character (Chr(34)) in the last-name and first-name boxes.
    If e.KeyChar = Chr(34) Then
      e.Handled = True
    End If
  End Sub

  Private Sub CHB_SALESPERSON_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_SALESPERSON.CheckedChanged

    ' Déclaration des variables
    ' Propriétés
    ' Initialisations
    '----------------
    If CHB_SALESPERSON.Checked Then
      ' The commission box is usable only for a salesperson; unticking it also clears the value,
      ' so FRM_User_Closing will store 0.
      TBX_COMMISSION.Enabled = True
    Else
      TBX_COMMISSION.Enabled = False
      TBX_COMMISSION.Text = ""
    End If
    If Not Chargement Then Changement = True

  End Sub

#End Region

#Region " Fonctions propres au Form "

  ''' <summary>
  ''' Defines the four grid columns through the same index constants used to read cells. The site ID
  ''' column is hidden but keeps the value stored in Sites, and Champs names the data field each
  ''' column shows.
  ''' </summary>
  Private Sub MiseEnFormeSpread()

    ' Déclaration des variables
    Dim TabCol(3) As SpreadColumn

    ' Proprietes
    ' Initialisations

    ' Execution
    '----------

    ' Définition des colonnes
    TabCol(FPS_COL_SITE_IDSITE).HeaderText = "IDSITE"
    TabCol(FPS_COL_SITE_IDSITE).Visible = False
    TabCol(FPS_COL_SITE_IDSITE).Width = 75
    TabCol(FPS_COL_SITE_IDSITE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
    TabCol(FPS_COL_SITE_IDSITE).Champs = "IDTIERS"
    TabCol(FPS_COL_SITE_IDSITE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

    TabCol(FPS_COL_SITE_CHECKED).HeaderText = ""
    TabCol(FPS_COL_SITE_CHECKED).Visible = True
    TabCol(FPS_COL_SITE_CHECKED).Width = 30
    TabCol(FPS_COL_SITE_CHECKED).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
    TabCol(FPS_COL_SITE_CHECKED).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

    TabCol(FPS_COL_SITE_CODE).HeaderText = ressource.GetString("Header_Code")
    TabCol(FPS_COL_SITE_CODE).Visible = True
    TabCol(FPS_COL_SITE_CODE).Width = 100
    TabCol(FPS_COL_SITE_CODE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
    TabCol(FPS_COL_SITE_CODE).Champs = "CODE"
    TabCol(FPS_COL_SITE_CODE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

    TabCol(FPS_COL_SITE_NOM).HeaderText = ressource.GetString("Header_Name")
    TabCol(FPS_COL_SITE_NOM).Visible = True
    TabCol(FPS_COL_SITE_NOM).Width = 200
    TabCol(FPS_COL_SITE_NOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
    TabCol(FPS_COL_SITE_NOM).Champs = "NOM"
    TabCol(FPS_COL_SITE_NOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

    InitSpread(FPS_SITES, TabCol, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)

  End Sub

  ''' <summary>
  ''' The two lists load in separate Try blocks, so a failure on the group list still lets the site
  ''' list load. Each failure shows FRM_Erreur with the message and stack trace.
  ''' </summary>
  Private Sub InitCombo()

    Dim dsListe As New DataSet

    Try

      CBX_GROUP.DisplayMember = "LIBELLE"

      CBX_GROUP.ValueMember = "IDGROUPE"
      CBX_GROUP.DataSource = webGroup.getListe.Tables(0)
      ' Preselection happens only after DataSource is set, since SelectedValue needs the bound
      ' items.
      If Groupe <> -1 Then
        CBX_GROUP.SelectedValue = Groupe
      End If

    Catch WebEx As SoapException

      Dim Win As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingGroupsList"), WebEx.Message & vbCr & WebEx.StackTrace, ressource.GetString("Title_GroupsList"), FRM_Erreur.MessageErreurIcone.Error)
      Win.ShowDialog()
      Win.Dispose()

    End Try

    Try
      ' The site list is requested with the current User's IDUser; the grid rows are what
      ' AfficheInfos ticks and what FRM_User_Closing reads back.
      FPS_SITES.DataSource = webSite.getListe(Nothing, Nothing, User.IDUser, True).Tables(0)

    Catch Ex As Exception

      Dim Win As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), Ex.Message & vbCr & Ex.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
      Win.ShowDialog()
      Win.Dispose()

    End Try

  End Sub

  ''' <summary>
  ''' Clears every error marker that VerifChampsObligatoires can set, so marks from an earlier
  ''' failed save do not remain.
  ''' </summary>
  Private Sub InitErrorProvider()

    ErrorProvider.SetError(TBX_LASTNAME, "")
    ErrorProvider.SetError(TBX_FIRSTNAME, "")
    ErrorProvider.SetError(TBX_LOGIN, "")
    ErrorProvider.SetError(TBX_PASSWORD, "")
    ErrorProvider.SetError(TBX_CONFIRM, "")
    ErrorProvider.SetError(LBL_PERCENT, "")

  End Sub

  ''' <summary>
  ''' Checks every rule without stopping at the first failure, so all faulty fields are marked
  ''' together.
  ''' </summary>
  Private Function VerifChampsObligatoires() As Boolean

    Dim IndexSpread As Integer
    Dim pasDeSiteCheck As Boolean

    VerifChampsObligatoires = True
    If TBX_LASTNAME.Text = "" Then
      ErrorProvider.SetError(TBX_LASTNAME, ressource.GetString("Various_FieldCompulsory"))
      VerifChampsObligatoires = False
    End If
    If TBX_FIRSTNAME.Text = "" Then
      ErrorProvider.SetError(TBX_FIRSTNAME, ressource.GetString("Various_FieldCompulsory"))
      VerifChampsObligatoires = False
    End If
    If TBX_LOGIN.Text = "" Then
      ErrorProvider.SetError(TBX_LOGIN, ressource.GetString("Various_FieldCompulsory"))
      VerifChampsObligatoires = False
    End If
    If TBX_PASSWORD.Text = "" Then
      ErrorProvider.SetError(TBX_PASSWORD, ressource.GetString("Various_FieldCompulsory"))
      VerifChampsObligatoires = False
    End If
    If TBX_CONFIRM.Text = "" Then
      ErrorProvider.SetError(TBX_CONFIRM, ressource.GetString("Various_FieldCompulsory"))
      VerifChampsObligatoires = False
    End If
    ' This runs after the empty-confirm check and replaces its message. For example, password
    ' "abc" with an empty confirm box shows the wrong-confirmation text.
    If TBX_PASSWORD.Text <> TBX_CONFIRM.Text Then
      ErrorProvider.SetError(TBX_CONFIRM, ressource.GetString("Various_WrongPasswordConfirm"))
      VerifChampsObligatoires = False
    End If
    ' The commission error is shown beside the percent label, not the text box.
    If TBX_COMMISSION.Text <> "" AndAlso Not IsNumeric(TBX_COMMISSION.Text) Then
      ErrorProvider.SetError(LBL_PERCENT, ressource.GetString("Various_NumericField"))
      VerifChampsObligatoires = False
    End If

    ' Despite its name, this flag becomes True as soon as any site row is ticked.
    pasDeSiteCheck = False
    For IndexSpread = 0 To FPS_SITES_Sheet1.RowCount - 1
      If CBool(FPS_SITES_Sheet1.Cells(IndexSpread, FPS_COL_SITE_CHECKED).Value) Then
        pasDeSiteCheck = True
      End If
    Next

    If Not (pasDeSiteCheck) Then
      MessageBox.Show(ressource.GetString("Various_UserBelongToSite"), ressource.GetString("Title_User"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
      VerifChampsObligatoires = False
    End If

    ' Brings back the tab that holds the marked fields.
    If Not VerifChampsObligatoires Then
      TabControl1.SelectedTab = TAB_User
    End If

  End Function

  Private Sub AfficheInfos()

    Dim itemGroupe As Object

    Me.Text &= " -- " & Utilisateur.Prenom & " " & Utilisateur.Nom

    TBX_LASTNAME.Text = Utilisateur.Nom
    TBX_FIRSTNAME.Text = Utilisateur.Prenom
    TBX_EMAIL.Text = Utilisateur.Mail
    TBX_LOGIN.Text = Utilisateur.Login
    TBX_PASSWORD.Text = Utilisateur.Password
    TBX_CONFIRM.Text = Utilisateur.Password
    CHB_PERSONNALDATA.Checked = Utilisateur.PersonnalData
    CHB_EXCHANGERATE.Checked = Utilisateur.ExchangeRate
    CHB_DISABLE.Checked = Not Utilisateur.Active
    CHB_SALESPERSON.Checked = Utilisateur.Commercial
    ' A commission of 0 is left blank, which FRM_User_Closing turns back into 0.
    If Utilisateur.Commission <> 0 Then
      TBX_COMMISSION.Text = Utilisateur.Commission
    End If
    ' Selects each item in turn until its value equals IDGroupe. If no item matches, the last item
    ' stays selected.
    For Each itemGroupe In CBX_GROUP.Items
      CBX_GROUP.SelectedItem = itemGroupe
      If CBX_GROUP.SelectedValue = Utilisateur.IDGroupe Then
        Exit For
      End If
    Next


    If Not Utilisateur.Sites Is Nothing Then


      ' Ticks every grid row whose hidden ID appears in Sites. Sites that have no matching row are
      ' ignored.
      For i As Integer = 0 To Utilisateur.Sites.GetUpperBound(0)
        For j As Integer = 0 To FPS_SITES_Sheet1.RowCount - 1
          If FPS_SITES_Sheet1.Cells(j, FPS_COL_SITE_IDSITE).Value = Utilisateur.Sites(i) Then
            FPS_SITES_Sheet1.Cells(j, FPS_COL_SITE_CHECKED).Value = 1
          End If
        Next
      Next

    End If

  End Sub

#End Region

#End Region

#Region " Changement "

  Private Sub Changement_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_LASTNAME.TextChanged, _
                                                                                                  TBX_FIRSTNAME.TextChanged, _
                                                                                                  TBX_EMAIL.TextChanged, _
                                                                                                  TBX_PASSWORD.TextChanged, _
                                                                                                  TBX_LOGIN.TextChanged, _
                                                                                                  TBX_COMMISSION.TextChanged, _
                                                                                                  CHB_PERSONNALDATA.CheckedChanged, _
                                                                                                  CHB_EXCHANGERATE.CheckedChanged, _
                                                                                                  CHB_DISABLE.CheckedChanged, _
                                                                                                  CHB_SALESPERSON.CheckedChanged, _
                                                                                                  CBX_GROUP.SelectedIndexChanged
    ' Shared by all editable fields. The salesperson box also has its own handler, and both mark
    ' the change.
    If Not Chargement Then Changement = True
  End Sub

  Private Sub FPS_SITES_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_SITES.ButtonClicked
    ' Only clicks on the check-box cells count as edits; other editor buttons in the grid do not.
    If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
      If Not Chargement Then Changement = True
    End If
  End Sub

#End Region

#Region " Initialisation "

  ''' <summary>
  ''' Called from FRM_User_Load and, through open(), on a window already shown for the same user.
  ''' </summary>
  Private Sub InitModeOuverture()

    Select Case Mode

      Case ModeOuverture.Consultation

        ' View mode disables the fields and uses select-only grid operation.
        InhibeRecursifChamps(Me, False)
        InitBackgroundColor(Me, Constantes.K_COLOR_FORM_VIEWMODE)
        FPS_SITES_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect

      Case Else

        InhibeRecursifChamps(Me, True)
        If Mode = ModeOuverture.Creation Then
          InitBackgroundColor(Me, Constantes.K_COLOR_FORM_CREATIONMODE)
        Else
          InitBackgroundColor(Me, Constantes.K_COLOR_FORM_MODIFICATIONMODE)
        End If

        ' In create and edit modes, whole rows are selected and the code and name columns are
        ' locked, so these cells cannot be edited.
        FPS_SITES_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        FPS_SITES_Sheet1.Columns(FPS_COL_SITE_CODE).Locked = True
        FPS_SITES_Sheet1.Columns(FPS_COL_SITE_NOM).Locked = True

    End Select

    ' Commission is enabled only for a ticked salesperson outside view mode; when loading ticks
    ' the salesperson box, its CheckedChanged handler enables it again.
    TBX_COMMISSION.Enabled = CHB_SALESPERSON.Checked AndAlso Mode <> ModeOuverture.Consultation

  End Sub

  ''' <summary>
  ''' Marks the same five boxes that VerifChampsObligatoires rejects when empty.
  ''' </summary>
  Private Sub InitChampsObligatoires()
    TBX_LASTNAME.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    TBX_FIRSTNAME.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    TBX_LOGIN.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    TBX_PASSWORD.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    TBX_CONFIRM.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
  End Sub

#End Region

End Class
