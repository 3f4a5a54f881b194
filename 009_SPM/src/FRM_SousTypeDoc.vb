' Edits one document sub-type record in an MDI child window. The constructor optionally takes an
' existing record. Load fills the document-type combo and, for a nonzero ID, fetches the record
' and selects the matching combo entries. Changing the type reloads the format combo. Edits set
' Changement, except while ChargementEnCours is set during loading. Closing uses Changement to
' offer EnregistreSousTypeDoc, which validates the fields, copies them into the record and calls
' the create or modify service depending on whether the ID is zero. MdiParent must be set before
' open is called, because open reads its children.
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports TalvoVia
Public Class FRM_SousTypeDoc
    ''' <summary>
    ''' Record being edited. ID 0 makes Load skip the fetch and makes EnregistreSousTypeDoc call
    ''' saveSousTypeDoc instead of modifySousTypeDoc.
    ''' </summary>
    Private SousTypeDoc As New NSDocType.CDocSubType
    Private SousTypeDocSave As New NSDocType.CDocSubType
    ''' <summary>
    ''' Set only while Load runs, so change events raised by binding and selecting combo items do
    ''' not count as user edits.
    ''' </summary>
    Private ChargementEnCours As Boolean
    Private Changement As Boolean = False

#Region "Constructeur"
    ''' <summary>
    ''' With no argument the field keeps the instance created at its declaration.
    ''' </summary>
    Public Sub New(Optional ByVal SousTypeDoc As NSDocType.CDocSubType = Nothing)
        MyBase.New()

        'Initialiser le Concepteur Windows Form
        InitializeComponent()

        If Not SousTypeDoc Is Nothing Then Me.SousTypeDoc = SousTypeDoc
    End Sub
#End Region

    Private Sub FRM_GeneralData_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    ''' <summary>
    ''' Returns False and disposes this form when another FRM_SousTypeDoc child of the same MDI
    ''' parent holds an equal IDSousTypeDoc; that window is activated instead. Two forms that both
    ''' hold ID 0 also count as equal. Otherwise the form is shown and True is returned.
    ''' </summary>
    Public Function open() As Boolean
        Dim FrmEnCours As Form
        For Each FrmEnCours In Me.MdiParent.MdiChildren
            If TypeOf FrmEnCours Is FRM_SousTypeDoc And FrmEnCours IsNot Me Then
                If CType(FrmEnCours, FRM_SousTypeDoc).SousTypeDoc.IDSousTypeDoc = Me.SousTypeDoc.IDSousTypeDoc Then
                    Me.Dispose()
                    FrmEnCours.Activate()
                    Return False
                End If
            End If
        Next
        FrmEnCours = Nothing
        Me.Show()
        Return True
    End Function

    ''' <summary>
    ''' InitCombos must run before AfficheInfosSousTypeDoc so the combos have items to select.
    ''' Binding CBX_DOCTYPE also raises its SelectedIndexChanged, which loads the format list.
    ''' </summary>
    Private Sub FRM_SousTypeDoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChargementEnCours = True
        DebutAttente()
        InitStyle(Me)
        InitCombos()
        If SousTypeDoc.IDSousTypeDoc <> 0 Then
            AfficheInfosSousTypeDoc()
        End If
        FinAttente(False)
        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource, so the new format table is
    ''' displayed and valued by those columns as soon as it is bound.
    ''' </summary>
    Private Sub CBX_DOCTYPE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_DOCTYPE.SelectedIndexChanged
        If Not ChargementEnCours Then DebutAttente()
        Try
            Me.CBX_DEFAULT.DisplayMember = "FORMAT"
            Me.CBX_DEFAULT.ValueMember = "IDFORMAT"
            Me.CBX_DEFAULT.DataSource = webDocType.getFormatTypeDoc(CInt(Me.CBX_DOCTYPE.SelectedValue)).Tables(0)
        Catch ex As Exception
            Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingFormatsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_FormatsList"), SPM.FRM_Erreur.MessageErreurIcone.Error)
            FRM_Erreur.ShowDialog()
            FRM_Erreur.Dispose()
        End Try
        ' Outside Load a type change counts as an edit and ends the wait started above. During
        ' Load, Load's own FinAttente call ends it.
        If Not ChargementEnCours Then
            Changement = True
            FinAttente(False)
        End If
    End Sub

#Region "Initialisation des composants"
    Private Sub InitCombos()
        Try
            Dim dtsDocType As DataSet = webDocType.getDocTypeListe
            Dim i As Integer
            For i = 0 To dtsDocType.Tables(0).Rows.Count - 1
                ' Each LIBELLE value is used as a resource key and replaced in place by its
                ' localized text before binding. The combo shows translated labels while IDTYPEDOC
                ' stays the value.
                dtsDocType.Tables(0).Rows(i)("LIBELLE") = ressource.getstring(dtsDocType.Tables(0).Rows(i)("LIBELLE"))
            Next
            Me.CBX_DOCTYPE.DisplayMember = "LIBELLE"
            Me.CBX_DOCTYPE.ValueMember = "IDTYPEDOC"
            Me.CBX_DOCTYPE.DataSource = dtsDocType.Tables(0)
        Catch ex As Exception
            Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingDocTypesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_DocTypesList"), SPM.FRM_Erreur.MessageErreurIcone.Error)
            FRM_Erreur.ShowDialog()
            FRM_Erreur.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears earlier marks so that a new validation shows only the fields that are still missing.
    ''' </summary>
    Private Sub InitErrorProvider()
        Me.ErrorProvider1.SetError(Me.TBX_NAME, "")
        Me.ErrorProvider1.SetError(Me.CBX_DEFAULT, "")
    End Sub
#End Region

#Region "Enregistrement"
    ''' <summary>
    ''' Both checks always run, so an empty name and a zero format value are flagged together in one
    ''' pass.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim ChampsOK As Boolean = True

        If Me.TBX_NAME.Text = "" Then
            ErrorProvider1.SetError(TBX_NAME, ressource.GetString("Various_FieldCompulsory"))
            ChampsOK = False
        End If

        If Me.CBX_DEFAULT.SelectedValue = 0 Then
            ErrorProvider1.SetError(CBX_DEFAULT, ressource.GetString("Various_FieldCompulsory"))
            ChampsOK = False
        End If

        Return ChampsOK
    End Function

    ''' <summary>
    ''' Yes saves and keeps the form open if saving fails. No closes without saving. Cancel keeps
    ''' the form open. Abort marks each case where closing is cancelled. The default button is No.
    ''' </summary>
    Private Sub FRM_SousTypeDoc_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Me.Activate()
        If Changement Then
            Dim Reponse As DialogResult = _
            MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_DocSubType"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Reponse = Windows.Forms.DialogResult.Yes Then
                If Not EnregistreSousTypeDoc() Then
                    e.Cancel = True
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                End If
            ElseIf Reponse = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False on failed validation, on a service exception, or when the service answers -1,
    ''' which is shown as an existing-sub-type warning. Changement is cleared only when the result
    ''' is True.
    ''' </summary>
    Private Function EnregistreSousTypeDoc() As Boolean
        Dim Resultat As Boolean = True
        InitErrorProvider()
        If VerifChampsObligatoires() Then
            DebutAttente()
            MiseAJourClasseSousTypeDoc()
            ' The copy is taken after the form fields are written into the record and before the
            ' service call.
            SousTypeDocSave = CopyObject(SousTypeDoc)
            If SousTypeDoc.IDSousTypeDoc = 0 Then
                Try
                    SousTypeDoc.IDSousTypeDoc = webDocType.saveSousTypeDoc(SousTypeDoc, User.IDUser)
                    Me.DialogResult = DialogResult.Yes
                Catch ex As Exception
                    Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_SavingDocSubType"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_DocSubType"), SPM.FRM_Erreur.MessageErreurIcone.Error)
                    FRM_Erreur.ShowDialog()
                    FRM_Erreur.Dispose()
                    Resultat = False
                End Try
                If SousTypeDoc.IDSousTypeDoc = -1 Then
                    Dim FRM_InfoErreur As New FRM_InfoErreur(ressource.GetString("Title_DocSubType"), ressource.getstring("Error_ExistingDocSubType"), 0, SPM.FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Files, False)
                    FRM_InfoErreur.ShowDialog()
                    FRM_InfoErreur.Dispose()
                    ' Resets the ID to 0 so the next attempt creates the record again instead of
                    ' sending -1 to the modify path.
                    SousTypeDoc.IDSousTypeDoc = 0
                    Me.DialogResult = DialogResult.No
                    Resultat = False
                End If
            Else
                ' Ok stays 0 if the call throws, so an exception does not also raise the duplicate
                ' warning.
                Dim Ok As Integer
                Try
                    Ok = webDocType.modifySousTypeDoc(SousTypeDoc, User.IDUser)
                    Me.DialogResult = DialogResult.Yes
                Catch ex As Exception
                    Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_ModifyingDocSubType"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_DocSubType"), SPM.FRM_Erreur.MessageErreurIcone.Error)
                    FRM_Erreur.ShowDialog()
                    FRM_Erreur.Dispose()
                    Resultat = False
                End Try
                If Ok = -1 Then
                    Dim FRM_InfoErreur As New FRM_InfoErreur(ressource.GetString("Title_DocSubType"), ressource.getstring("Error_ExistingDocSubType"), 0, SPM.FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Files, False)
                    FRM_InfoErreur.ShowDialog()
                    FRM_InfoErreur.Dispose()
                    Me.DialogResult = DialogResult.No
                    Resultat = False
                End If
            End If
            ' The wait ends on success and on failure alike.
            If Resultat Then Changement = False
            FinAttente(False)
        Else
            Resultat = False
        End If
        Return Resultat
    End Function

    Private Sub MiseAJourClasseSousTypeDoc()
        SousTypeDoc.Nom = Me.TBX_NAME.Text
        ' Option Strict Off lets the Object values from SelectedValue convert implicitly into the
        ' record's ID fields.
        SousTypeDoc.IDTypeDoc = Me.CBX_DOCTYPE.SelectedValue
        SousTypeDoc.IDFormatDef = Me.CBX_DEFAULT.SelectedValue
    End Sub

    Private Sub TBX_NAME_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_NAME.TextChanged, CBX_DEFAULT.SelectedIndexChanged
        If Not ChargementEnCours Then
            Changement = True
        End If
    End Sub

#End Region

#Region "Affichage"
    ''' <summary>
    ''' If the fetch throws, the error is shown and the controls are filled from the record already
    ''' held, because the assignment never happened.
    ''' </summary>
    Private Sub AfficheInfosSousTypeDoc()
        Try
            SousTypeDoc = webDocType.getInfosSousTypeDoc(SousTypeDoc.IDSousTypeDoc)
        Catch ex As Exception
            Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingDocSubTypeInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_DocSubType"), SPM.FRM_Erreur.MessageErreurIcone.Error)
            FRM_Erreur.ShowDialog()
            FRM_Erreur.Dispose()
        End Try

        Me.TBX_NAME.Text = SousTypeDoc.Nom
        Dim Obj As Object
        ' Selects each item in turn until its value equals the stored type. If nothing matches,
        ' the last item stays selected. Each selection rebinds CBX_DEFAULT through
        ' SelectedIndexChanged, so this loop must run before the format loop.
        For Each Obj In Me.CBX_DOCTYPE.Items
            Me.CBX_DOCTYPE.SelectedItem = Obj
            If Me.CBX_DOCTYPE.SelectedValue = SousTypeDoc.IDTypeDoc Then
                Exit For
            End If
        Next
        For Each Obj In Me.CBX_DEFAULT.Items
            Me.CBX_DEFAULT.SelectedItem = Obj
            If Me.CBX_DEFAULT.SelectedValue = SousTypeDoc.IDFormatDef Then
                Exit For
            End If
        Next
    End Sub
#End Region

#Region "Propriétés"
    ''' <summary>
    ''' The numeric ID is returned as a String by implicit conversion.
    ''' </summary>
    Public ReadOnly Property GetSousTypeDocID() As String
        Get
            Return SousTypeDoc.IDSousTypeDoc
        End Get
    End Property

    Public ReadOnly Property GetSousTypeDocName() As String
        Get
            Return Me.SousTypeDoc.Nom
        End Get
    End Property

    ''' <summary>
    ''' Returns the displayed text of the combo, not its ID value. GetFormatDef below works the same
    ''' way.
    ''' </summary>
    Public ReadOnly Property GetTypeDoc() As String
        Get
            Return Me.CBX_DOCTYPE.Text
        End Get
    End Property

    Public ReadOnly Property GetFormatDef() As String
        Get
            Return Me.CBX_DEFAULT.Text
        End Get
    End Property
#End Region

    ''' <summary>
    ''' A typed double-quote character is discarded by marking the key as handled.
    ''' </summary>
    Private Sub TBX_NAME_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_NAME.KeyPress
        If e.KeyChar = """" Then
            e.Handled = True
        End If
    End Sub

End Class
