''' <summary>
''' Edits a currency code and a security rate in a dialog, and the caller reads the outcome from
''' DialogResult. The caller sets both properties before showing the form. Load copies the stored
''' values into the text boxes, and the getters read the boxes back. OK only closes the form, and
''' the Closing handler then validates, while Cancel sets a flag so that validation is skipped. The
''' rate is shown as a percentage in its box but passed through the property as a fraction.
''' </summary>
Public Class FRM_Currency
    Private Devise As String
    Private TauxSecurite As Decimal
    Private Cancel As Boolean = False

#Region "Form Events"
    Private Sub FRM_Currency_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub FRM_Currency_Load( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs _
                  ) Handles Me.Load
        InitStyle(Me)

        AfficheInfos()
    End Sub

    Private Sub AfficheInfos()

        If Not Devise Is Nothing Then
            Me.TBX_CURRENCY.Text = Devise
        End If

        ' A zero rate leaves the box empty rather than showing 0.
        If Not TauxSecurite = 0 Then
            Me.TBX_SECURITY.Text = TauxSecurite
        End If

    End Sub

    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        'Cette propriété est passé à l'appelant via le workflow ADO
        Me.DialogResult = Windows.Forms.DialogResult.No
        ' Set before Close so the Closing handler skips validation and keeps the No result.
        Cancel = True
        Me.Close()
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Me.Close()
    End Sub

    Private Sub FRM_Currency_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not Cancel Then
            ' Clears earlier error marks so that only the current failures are shown.
            InitErrorProvider()
            'On vérifie que tous les champs obligatoires ont bien été remplis
            If VerifChampsObligatoires() Then
                'Cette propriété est passé à l'appelant via le ADO Workflow
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Else
                'Cette propriété est passé à l'appelant via le ADO Workflow
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                ' Keeps the form open so the user can correct the marked fields.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub InitErrorProvider()
        ErrorProvider.SetError(Me.TBX_CURRENCY, "")
        ErrorProvider.SetError(Me.TBX_SECURITY, "")
    End Sub

    Private Function VerifChampsObligatoires() As Boolean
        VerifChampsObligatoires = True

        If Me.TBX_CURRENCY.Text = "" Then
            ErrorProvider.SetError(Me.TBX_CURRENCY, ressource.GetString("Various_FieldCompulsory"))             ' champs obligatoire
            VerifChampsObligatoires = False
        End If

        ' An empty rate is accepted here and is later read back as 0.
        If Not IsNumeric(Me.TBX_SECURITY.Text) AndAlso Me.TBX_SECURITY.Text <> "" Then
            ErrorProvider.SetError(Me.TBX_SECURITY, ressource.GetString("Various_NumericField"))             ' champ numérique
            VerifChampsObligatoires = False
        End If

    End Function

    Private Sub TBX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_CURRENCY.KeyPress, TBX_SECURITY.KeyPress
        ' A typed double quote is swallowed in both boxes.
        If e.KeyChar = """" Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Accesseurs"
    Public Property GetSetDevise() As String
        Get
            ' Returns the edited box text, not the value given to the setter.
            Return Me.TBX_CURRENCY.Text
        End Get
        Set(ByVal Value As String)
            Devise = Value
        End Set
    End Property

    Public Property GetSetTauxSecurite() As Decimal
        Get
            If Not Me.TBX_SECURITY.Text = "" Then
                ' Converts the percentage back to a fraction, so "5" gives 0.05.
                Return (Me.TBX_SECURITY.Text / 100)
            Else
                Return (0)
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' Stored as a percentage for display, so 0.05 becomes 5.
            TauxSecurite = Value * 100
        End Set
    End Property
#End Region


End Class
