' Edits a certification as a code plus a category picked from a list fetched from the general-data
' web service. The caller sets the initial code and category ID through the properties before the
' form loads. Load copies them into the controls, and the caller reads the edited values back from
' the controls afterwards. Closing runs mandatory-field validation unless the cancel button
' started the close, and sets DialogResult.Yes only when both fields are filled.
Imports TalvoVia

Public Class FRM_Certification

#Region "Variables Privées"

    Dim Code As String
    Dim IDCategory As Integer
    ''' <summary>
    ''' Set only by the cancel button, so that Closing skips validation for that close.
    ''' </summary>
    Dim Cancel As Boolean = False

#End Region

    Private Sub FRM_Certification_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

#Region "Procedure et Fonctions"

    Private Sub FRM_Certification_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        InitStyle(Me)
        AfficheInfos()

    End Sub

    Private Sub AfficheInfos()

        DebutAttente()

        Try
            ' DisplayMember and ValueMember are set before DataSource, so the combo shows Libelle
            ' and returns ID from the list built from the IDCERTIFFOURCAT and LIBELLE columns.
            CBX_CATEGORY.DisplayMember = "Libelle"
            CBX_CATEGORY.ValueMember = "ID"
            CBX_CATEGORY.DataSource = FillStructureCombo("IDCERTIFFOURCAT", "LIBELLE", webGeneralData.getListe(RSGeneralData.TypeParametre.CERTIFCAT).Tables(0))
        Catch ex As Exception
            Dim Err As New FRM_Erreur(ressource.GetString("Error_GettingCertifTypesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CertifTypeList"), FRM_Erreur.MessageErreurIcone.Error)
            Err.ShowDialog()
            Err.Dispose()
        End Try

        TBX_CODE.Text = Code
        ' Selects each item in turn until its value equals the stored ID. A zero ID leaves the
        ' default selection, and if nothing matches the last item stays selected.
        If IDCategory <> 0 Then
            For Each item As Object In CBX_CATEGORY.Items
                CBX_CATEGORY.SelectedItem = item
                If CBX_CATEGORY.SelectedValue = IDCategory Then
                    Exit For
                End If
            Next
        End If

        FinAttente(False)

    End Sub

    Private Sub FRM_Certification_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Any close not started by the cancel button, including the window's close box, must pass
        ' validation. On failure the close is cancelled with Abort and the error icons stay
        ' visible.
        If Not Cancel Then
            InitErrorProvider()
            If VerifChampsObligatoires() Then
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Else
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If

    End Sub

    Private Sub InitErrorProvider()

        ErrorProvider.SetError(TBX_CODE, "")
        ErrorProvider.SetError(CBX_CATEGORY, "")

    End Sub

    Private Function VerifChampsObligatoires() As Boolean

        VerifChampsObligatoires = True

        If TBX_CODE.Text = "" Then
            ErrorProvider.SetError(TBX_CODE, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If
        ' Index 0 counts as no choice, as does -1 for an empty list.
        If CBX_CATEGORY.SelectedIndex < 1 Then
            ErrorProvider.SetError(CBX_CATEGORY, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If

    End Function

    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        Cancel = True
        Me.Close()
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The setter only stores the value, which Load copies into the text box, so it must be called
    ''' before the form is shown. The getter reads the current text.
    ''' </summary>
    Public Property GetSetCode() As String
        Get
            Return TBX_CODE.Text
        End Get
        Set(ByVal value As String)
            Code = value
        End Set
    End Property

    Public ReadOnly Property GetSetCategory() As String
        Get
            Return CBX_CATEGORY.Text
        End Get
    End Property

    ''' <summary>
    ''' As with the code, the setter takes effect only if called before Load. The getter converts
    ''' the combo's selected value.
    ''' </summary>
    Public Property GetSetIDCategory() As Integer
        Get
            Return CInt(CBX_CATEGORY.SelectedValue)
        End Get
        Set(ByVal value As Integer)
            IDCategory = value
        End Set
    End Property

    Private Sub TBX_CODE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_CODE.KeyPress
        ' Blocks typing the double-quote character into the code.
        If e.KeyChar = """" Then
            e.Handled = True
        End If
    End Sub
#End Region

End Class
