' Shows one address record in an MDI child window so that it can be viewed, created or edited, and
' it copies the edits back into the record only when the window closes. The caller builds the form
' with the record and a mode, then calls open, which may reuse or close another window already
' showing the same record. Load fills the fields under a loading flag, so text events raised while
' filling do not count as user edits. On closing, unsaved edits can be confirmed, checked and
' written back, and the outcome is reported through DialogResult.
Imports SPM_Core

Public Class FRM_Address
    Private Mode As ModeOuverture
    ''' <summary>
    ''' Late-bound record: its fields (IDCoord, NomSite, IDPays and so on) are read and written by
    ''' name, so a missing member fails only at run time.
    ''' </summary>
    Private Coord As New Object
    Private Index As Integer
    ''' <summary>
    ''' Set by any edit after loading, or at once when duplicating. Nothing here resets it to False,
    ''' so closing prompts every time after the first edit.
    ''' </summary>
    Private Changement As Boolean = False
    Private ChargementEnCours As Boolean
    Private ModeDuplication As Boolean
    ''' <summary>
    ''' Used by open to decide whether a matching window can be reused or must be closed.
    ''' </summary>
    Private FenParent As Form

#Region "Propriétés"
    Public ReadOnly Property Coordonnees() As Object
        Get
            Return Coord
        End Get
    End Property

    Public ReadOnly Property indexCoordonnee() As Integer
        Get
            Return Index
        End Get
    End Property

    Public ReadOnly Property ModeOuverture() As ModeOuverture
        Get
            Return Mode
        End Get
    End Property

    Public WriteOnly Property FenetreParent() As System.Windows.Forms.Form
        Set(ByVal Value As System.Windows.Forms.Form)
            FenParent = Value
        End Set
    End Property

#End Region

#Region "Cycle de vie de l'objet"

    ''' <summary>
    ''' ModeOuverture arrives as an Integer and is cast to the enum. IndexCoord is only stored and
    ''' exposed through indexCoordonnee.
    ''' </summary>
    Public Sub New(ByVal ModeOuverture As Integer, ByVal Coord As Object, Optional ByVal IndexCoord As Integer = -1, Optional ByVal CodeNomTiers As String = Nothing, Optional ByVal ModeDuplication As Boolean = False)
        MyBase.New()
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Mode = CType(ModeOuverture, ModeOuverture)
        Index = IndexCoord
        Me.ModeDuplication = ModeDuplication
        Me.Coord = Coord
        LBL_TIERS.Text = CodeNomTiers
    End Sub

    Private Sub FRM_Address_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Needs MdiParent to be set. Whenever another window for the same record is reused, this
    ''' instance is disposed and the function exits without setting a value, so it returns False. It
    ''' returns True only when this window is shown.
    ''' </summary>
    Public Function open() As Boolean
        Dim Child As Form
        For Each Child In MdiParent.MdiChildren
            If TypeOf Child Is FRM_Address And Not Child Is Me Then
                Dim FiscalYr As FRM_Address = CType(Child, FRM_Address)
                If FiscalYr.Coord.IDCoord = Me.Coord.IDCoord Then
                    If FiscalYr.FenParent Is Me.FenParent Then
                        ' Same parent window: the existing window takes this window's mode and
                        ' re-applies it, so a view request can turn an edit window without unsaved
                        ' changes read-only and the other way round.
                        If FiscalYr.ModeOuverture <> Me.ModeOuverture AndAlso Not (FiscalYr.Changement AndAlso Me.Mode = ModeOuverture.Consultation) Then
                            FiscalYr.Mode = Me.Mode
                            FiscalYr.InitModeOuverture()
                            Child = Nothing
                            Dispose()
                            FiscalYr.Activate()
                            Exit Function
                        Else
                            Child = Nothing
                            Dispose()
                            FiscalYr.Activate()
                            Exit Function
                        End If
                    ElseIf FiscalYr.ModeOuverture = ModeOuverture.Consultation And Me.ModeOuverture = ModeOuverture.Consultation Then
                        FiscalYr.FenParent = Me.FenParent
                        Child = Nothing
                        Dispose()
                        FiscalYr.Activate()
                        Exit Function
                    Else
                        ' Any other pairing (different parent and at least one window editable)
                        ' closes the older window, which may ask to save, and the loop goes on.
                        FiscalYr.Close()
                    End If
                Else

                End If
            End If
        Next
        Child = Nothing
        Show()
        Return True
    End Function

    Private Sub FRM_Address_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag stays on until the end, so the TextChanged and SelectedIndexChanged events
        ' raised below leave Changement untouched.
        ChargementEnCours = True
        DebutAttente()
        InitStyle(Me)
        InitChampsObligatoires()
        AfficheIcones()
        InitModeOuverture()
        ' The countries must be loaded before AfficheInfosCoordonnees, which looks the record's
        ' country up among these items.
        InitCombos()
        AfficheInfosCoordonnees()
        FinAttente(False)
        ChargementEnCours = False
    End Sub

    Private Sub FRM_Address_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' DialogResult defaults to No, so closing without a prompt, or answering No, leaves Coord
        ' unchanged.
        Activate()
        DialogResult = DialogResult.No
        If Changement = True Then
            If Mode <> ModeOuverture.Consultation Then
                ' Clears an error mark left by an earlier failed check before checking again.
                InitErrorProvider()
                Dim Reponse As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Address"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If Reponse = DialogResult.Yes Then
                    If VerifChampsObligatoires() = True Then

                        Coord.NomSite = TBX_NAME.Text
                        Coord.Adresse1 = TBX_ADDRESS_1.Text
                        Coord.Adresse2 = TBX_ADDRESS_2.Text
                        Coord.Adresse3 = TBX_ADDRESS_3.Text
                        Coord.ZC = TBX_ZC.Text
                        Coord.Ville = TBX_CITY.Text
                        Coord.Etat = TBX_STATE.Text
                        Coord.Tel = TBX_PHONE.Text
                        Coord.Fax = TBX_FAX.Text
                        Coord.Mail = TBX_MAIL.Text
                        ' With no country selected SelectedValue is Nothing, and the cast stores
                        ' 0.
                        Coord.IDPays = CType(CBX_COUNTRY.SelectedValue, Integer)
                        DialogResult = DialogResult.Yes
                    Else
                        ' An empty name keeps the window open with the error shown. Abort tells
                        ' the caller that nothing was saved.
                        e.Cancel = True
                        DialogResult = DialogResult.Abort
                    End If
                ElseIf Reponse = DialogResult.Cancel Then
                    e.Cancel = True
                    DialogResult = DialogResult.Abort
                End If
            End If
        End If
    End Sub
#End Region

#Region "Evènements"

    Private Sub PCT_MAIL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCT_MAIL.Click
        OuvreMail(TBX_MAIL.Text)
    End Sub

    Private Sub TBX_CODE_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TBX_NAME.KeyPress, TBX_ADDRESS_1.KeyPress, TBX_ADDRESS_2.KeyPress, TBX_ADDRESS_3.KeyPress, TBX_CITY.KeyPress, TBX_STATE.KeyPress, TBX_FAX.KeyPress, TBX_MAIL.KeyPress, TBX_PHONE.KeyPress, TBX_ZC.KeyPress
        ' Blocks typed double quotes in every text field.
        If e.KeyChar = """" Then e.Handled = True
    End Sub

#End Region

#Region "Initialisations"

    Private Sub InitCombos()
        Dim DSPays As New DataSet
        Try
            DSPays = webPays.getListeVisible()
            ' An empty list leaves the combo unbound and nothing selected.
            If DSPays.Tables(0).Rows.Count > 0 Then
                CBX_COUNTRY.DisplayMember = "Libelle"
                CBX_COUNTRY.ValueMember = "ID"
                CBX_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", DSPays.Tables(0))
            End If
            If CBX_COUNTRY.Items.Count > 0 Then CBX_COUNTRY.SelectedIndex = 0
        Catch ex As Web.Services.Protocols.SoapException
            Dim message As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingCountriesList"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_CountriesList"), FRM_Erreur.MessageErreurIcone.Error)
            message.ShowDialog()
            message.Dispose()
        Finally
            DSPays = Nothing
        End Try
    End Sub

    Private Sub AfficheInfosCoordonnees()
        ' A duplicate counts as unsaved from the start, so closing it offers to save.
        If ModeDuplication Then Changement = True
        Me.Text += " -- " & Coord.NomSite
        TBX_NAME.Text = Coord.NomSite
        TBX_ADDRESS_1.Text = Coord.Adresse1
        TBX_ADDRESS_2.Text = Coord.Adresse2
        TBX_ADDRESS_3.Text = Coord.Adresse3
        TBX_ZC.Text = Coord.ZC
        TBX_CITY.Text = Coord.Ville
        TBX_STATE.Text = Coord.Etat
        TBX_PHONE.Text = Coord.Tel
        TBX_FAX.Text = Coord.Fax
        TBX_MAIL.Text = Coord.Mail
        ' Tries each item until the value matches. With no match the selection is cleared, and
        ' with 0 the first item set by InitCombos stays.
        If Coord.IDPays <> 0 Then
            ' Example: with items whose IDs are 3, 5 and 7 and IDPays = 5, the loop stops on the
            ' second item. With IDPays = 9 it ends on the last item, and the check below clears
            ' the selection.
            For Each Item As Object In CBX_COUNTRY.Items
                CBX_COUNTRY.SelectedItem = Item
                If CBX_COUNTRY.SelectedValue = Coord.IDPays Then Exit For
            Next
            If CBX_COUNTRY.SelectedValue <> Coord.IDPays Then
                CBX_COUNTRY.SelectedIndex = -1
                CBX_COUNTRY.SelectedIndex = -1
            End If
        End If
    End Sub

    Private Sub InitErrorProvider()
        ErrorProvider.SetError(TBX_NAME, "")
    End Sub

    Private Function VerifChampsObligatoires() As Boolean
        VerifChampsObligatoires = True
        ' Only an exactly empty name fails; a name of spaces passes.
        If TBX_NAME.Text = "" Then
            ErrorProvider.SetError(TBX_NAME, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If
    End Function

    Private Sub InitModeOuverture()
        ' Consultation passes False to InhibeRecursifChamps; creation and modification pass True
        ' and differ only in background colour.
        Select Case Mode
            Case ModeOuverture.Consultation
                InhibeRecursifChamps(Me, False)
                InitBackgroundColor(Me, K_COLOR_FORM_VIEWMODE)
            Case Else
                InhibeRecursifChamps(Me, True)
                If ModeOuverture = ModeOuverture.Creation Then
                    InitBackgroundColor(Me, K_COLOR_FORM_CREATIONMODE)
                Else
                    InitBackgroundColor(Me, K_COLOR_FORM_MODIFICATIONMODE)
                End If
        End Select
    End Sub

    Private Sub TexteChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_ZC.TextChanged, TBX_CITY.TextChanged, TBX_ADDRESS_2.TextChanged, TBX_ADDRESS_3.TextChanged, TBX_ADDRESS_1.TextChanged, TBX_NAME.TextChanged, TBX_FAX.TextChanged, TBX_MAIL.TextChanged, TBX_PHONE.TextChanged, TBX_STATE.TextChanged, CBX_COUNTRY.SelectedIndexChanged
        ' Any edit counts, even one that puts the original value back.
        If ChargementEnCours = False Then Changement = True
    End Sub

    Private Sub AfficheIcones()
        AjouteIcones(PCT_MAIL)
    End Sub

    Private Sub InitChampsObligatoires()
        TBX_NAME.BackColor = K_COLOR_FORM_COMPULSORYFIELD
    End Sub

#End Region

    Private Sub CBX_COUNTRY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_COUNTRY.KeyDown
        ' Delete empties the country, which marks a change. Saved, it becomes IDPays = 0, and on
        ' the next load the first country is selected instead.
        If e.KeyCode = Keys.Delete Then
            CBX_COUNTRY.SelectedIndex = -1
            CBX_COUNTRY.SelectedIndex = -1
        End If
    End Sub

End Class
