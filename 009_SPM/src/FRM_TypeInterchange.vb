' Lets the user pick two alternate types, A and B, and enter the relation from A to B and the
' reciprocal relation from B to A. The caller sets the starting values through the property
' setters before the form loads. Load fills both combos from the web service and then preselects
' the stored types and texts. Closing with OK runs validation, which either keeps the form open or
' sets DialogResult to Yes. Afterwards the caller reads the results through the property getters,
' which read the controls directly.
Imports System.Data
Imports TalvoVia
Public Class FRM_TypeInterchange
    Inherits System.Windows.Forms.Form

#Region "Declaration des champs privés"
    ''' <summary>
    ''' These fields hold only the caller's starting values. AfficheInfos reads them once at load;
    ''' after that the getters return what the controls show.
    ''' </summary>
    Private Relation As String
    Private RelationReciproque As String
    Private IDTypeA As Integer
    Private IDTypeB As Integer
    ''' <summary>
    ''' Set only by the cancel button so that Closing skips validation and the form can close with
    ''' empty or invalid fields.
    ''' </summary>
    Private Cancel As Boolean = False
#End Region

#Region "Evenements"
    Private Sub FRM_TypeInterchange_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub
    ''' <summary>
    ''' InitCombos must run before AfficheInfos, because selecting the stored types needs the combos
    ''' to be bound first.
    ''' </summary>
    Private Sub FRM_TypeInterchange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitStyle(Me)
        InitCombos()
        AfficheInfos()
    End Sub
    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        Cancel = True
        Me.Close()
    End Sub
    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Me.Close()
    End Sub
    Private Sub FRM_TypeInterchange_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim ValidationReussie As Boolean
        If Not Cancel Then
            ' Clears earlier error marks first, so only the fields that fail this pass are
            ' flagged.
            InitErrorProvider()

            ValidationReussie = VerifChampsObligatoires()

            If ValidationReussie Then
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Else
                ' Cancelling the close event keeps the dialog open so the user can correct the
                ' flagged fields.
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If
    End Sub
    Private Sub CBX_TYPEALTA_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_TYPEALTA.SelectedValueChanged
        ' When both combos hold the same real type, the reciprocal relation is cleared and
        ' disabled. A value of -1 is treated as no selection.
        InitErrorProvider()

        'si le type alternatif A sélectionnée est identique au type alternatif B, on ne peut demander qu'une relation de non interchangeabilité
        If CBX_TYPEALTA.SelectedValue <> -1 And CBX_TYPEALTA.SelectedValue = CBX_TYPEALTB.SelectedValue Then
            'on remet à blanc la relation réciproque et on vide la textbox
            TBX_RELB2A.Text = ""
            TBX_RELB2A.Enabled = False
        Else
            TBX_RELB2A.Enabled = True
        End If
    End Sub
    Private Sub CBX_TYPEALTB_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_TYPEALTB.SelectedValueChanged
        InitErrorProvider()

        'si le type alternatif B sélectionnée est identique au type alternatif A, on ne peut demander qu'une relation de non interchangeabilité
        If CBX_TYPEALTB.SelectedValue <> -1 And CBX_TYPEALTB.SelectedValue = CBX_TYPEALTA.SelectedValue Then
            'on remet à blanc la relation réciproque et on vide la textbox
            TBX_RELB2A.Text = ""
            TBX_RELB2A.Enabled = False
        Else
            TBX_RELB2A.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rejects a typed double-quote character in either relation box by marking the keystroke as
    ''' handled.
    ''' </summary>
    Private Sub TBX_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_RELA2B.KeyPress, TBX_RELB2A.KeyPress
        Select Case e.KeyChar
            Case """"
                e.Handled = True
        End Select
    End Sub
#End Region

#Region "Procédures privées"
    Private Sub AfficheInfos()
        'sélectionne le type alt A
        Dim TypeA As Object
        ' A type ID of 0 means no preset, so the current selection is kept. Otherwise each item is
        ' selected in turn until its value matches. For example, with IDTypeA = 5 and items -1, 3,
        ' 5, the loop selects -1, then 3, then 5 and stops. If nothing matches, the last item
        ' stays selected. Each selection raises SelectedValueChanged, so the enabled state of the
        ' B2A box is recomputed.
        If IDTypeA <> 0 Then
            For Each TypeA In CBX_TYPEALTA.Items
                CBX_TYPEALTA.SelectedItem = TypeA
                If CBX_TYPEALTA.SelectedValue = IDTypeA Then Exit For
            Next
        End If

        'sélectionne le type alt B
        If IDTypeB <> 0 Then
            For Each TypeA In CBX_TYPEALTB.Items
                CBX_TYPEALTB.SelectedItem = TypeA
                If CBX_TYPEALTB.SelectedValue = IDTypeB Then Exit For
            Next
        End If
        'affiche la relation A2B
        If Relation IsNot Nothing Then TBX_RELA2B.Text = Relation
        'affiche la relation B2A
        If RelationReciproque IsNot Nothing And IDTypeA <> IDTypeB Then TBX_RELB2A.Text = RelationReciproque
    End Sub
    Private Sub InitErrorProvider()
        ErrorProvider.SetError(CBX_TYPEALTA, "")
        ErrorProvider.SetError(CBX_TYPEALTB, "")
        ErrorProvider.SetError(TBX_RELA2B, "")
        ErrorProvider.SetError(TBX_RELB2A, "")
    End Sub
    Private Sub InitCombos()
        'Initialisation des combos Typealternatif A et B
        Dim dsTypeAlt As New DataSet
        Try
            ' If this call throws a SoapException, an error dialog is shown and the combos stay
            ' unbound, so AfficheInfos then finds no items to select.
            dsTypeAlt = webGeneralData.getListe(RSGeneralData.TypeParametre.TypeAlternatif)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingTypesAlternateList"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_TypesAlternateList"), FRM_Erreur.MessageErreurIcone.Error)
            erreur.ShowDialog()
            erreur.Dispose()
            Exit Sub
        End Try

        With CBX_TYPEALTA
            .DisplayMember = "Libelle"
            .ValueMember = "ID"
            .DataSource = FillStructureCombo("IDTYPEINTERCHANGE", "LIBELLE", dsTypeAlt.Tables(0))
            .SelectedIndex = 0
        End With
        With CBX_TYPEALTB
            .DisplayMember = "Libelle"
            .ValueMember = "ID"
            ' A copy of the table is passed so the B combo is built from a table separate from the
            ' one used for A.
            .DataSource = FillStructureCombo("IDTYPEINTERCHANGE", "LIBELLE", dsTypeAlt.Tables(0).Copy)
            .SelectedIndex = 0
        End With
        dsTypeAlt = Nothing
    End Sub
    Private Function VerifChampsObligatoires() As Boolean
        ' Every check runs even after an earlier one fails, so all missing fields are flagged at
        ' the same time.
        VerifChampsObligatoires = True
        If CBX_TYPEALTA.SelectedValue = -1 Then
            ErrorProvider.SetError(CBX_TYPEALTA, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If
        If CBX_TYPEALTB.SelectedValue = -1 Then
            ErrorProvider.SetError(CBX_TYPEALTB, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If
        If TBX_RELA2B.Text = "" Then
            ErrorProvider.SetError(TBX_RELA2B, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If
        'Si la textbox de la relation B2A est active, on vérifie qu'elle contienne du texte
        If TBX_RELB2A.Enabled = True And TBX_RELB2A.Text = "" Then
            ErrorProvider.SetError(TBX_RELB2A, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If
    End Function
#End Region

#Region "Propriétés publiques"
    ''' <summary>
    ''' The setter stores a starting value that is used only at load, while the getter returns the
    ''' current text box content.
    ''' </summary>
    Public Property GetSetRelation() As String
        Get
            Return Me.TBX_RELA2B.Text
        End Get
        Set(ByVal value As String)
            Relation = value
        End Set
    End Property
    Public Property GetSetRelationReciproque() As String
        Get
            Return Me.TBX_RELB2A.Text
        End Get
        Set(ByVal value As String)
            RelationReciproque = value
        End Set
    End Property
    Public Property GetSetTypeA() As Integer
        Get
            Return CInt(Me.CBX_TYPEALTA.SelectedValue)
        End Get
        Set(ByVal value As Integer)
            IDTypeA = value
        End Set
    End Property
    Public Property GetSetTypeB() As Integer
        Get
            Return CInt(Me.CBX_TYPEALTB.SelectedValue)
        End Get
        Set(ByVal value As Integer)
            IDTypeB = value
        End Set
    End Property
    ''' <summary>
    ''' True when both combos hold the same selected value, including when both are -1.
    ''' </summary>
    Public ReadOnly Property IsFullyInterchangeable() As Boolean
        Get
            Return CBX_TYPEALTA.SelectedValue = CBX_TYPEALTB.SelectedValue
        End Get
    End Property
#End Region

End Class
