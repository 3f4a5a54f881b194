' Asks how many kits to create for one work order. The constructor stores the work order id and an
' eType. init loads the work order's kit synthesis, shows a count in tbx_kitAvailable and reports
' whether it is above zero. The OK button checks the entry against that count before closing, and
' NbKit then returns the entry as a Decimal.
Imports TalvoVia
Imports SPM_Core

Public Class frm_NbKitToCreateInDN
    Dim m_dts As DTS_KIT_Synthese
    Dim m_idWo As Integer
    ''' <summary>
    ''' DN selects the available-kit count and RF the in-progress count; the choice is made in init.
    ''' </summary>
    Dim m_type As eType

    Public Enum eType
        DN
        RF
    End Enum

    Public Sub New(ByVal idWo As Integer, ByVal type As eType)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()


        m_idWo = idWo
        m_type = type
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    Private Sub frm_NbKitToCreateInDN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' renvoi True si du kit est dispo
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function init() As Boolean
        DebutAttente()
        m_dts = rs_WorkOrder.getSynthese(m_idWo)
        Bind_Synthese.DataSource = m_dts
        Bind_Synthese.ResetBindings(False)
        Select Case m_type
            Case eType.DN
                ' The count is read from the binding source's current row, the first row after the
                ' reset. For example, NBKITAVAILABLE 5 puts "5" in the box.
                tbx_kitAvailable.Text = CType(CType(Bind_Synthese.Current, DataRowView).Row, DTS_KIT_Synthese.TBL_VKIT_SYNTHESERow).NBKITAVAILABLE
            Case eType.RF
                tbx_kitAvailable.Text = CType(CType(Bind_Synthese.Current, DataRowView).Row, DTS_KIT_Synthese.TBL_VKIT_SYNTHESERow).NBKITINPROGRESS
        End Select
        FinAttente(False)
        ' A count of 0 returns False, so this tells whether any kit can be created.
        Return CInt(tbx_kitAvailable.Text) > 0
    End Function

    Public ReadOnly Property NbKit() As Decimal
        Get
            ' Only meaningful after OK, since only the OK handler checks that this text parses.
            Return CDec(tbx_kitToCreate.Text)
        End Get
    End Property

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Dim bResult As Boolean
        Dim decFutureKit As Decimal
        Dim strTextBox As String = tbx_kitToCreate.Text
        bResult = True

        ' Removes marks left by an earlier click so a corrected entry shows no stale message.
        Err.Clear()
        'vérification du champ du nombre de kit à créer
        If strTextBox = "" OrElse Not Decimal.TryParse(strTextBox, decFutureKit) Then
            Err.SetError(tbx_kitToCreate, "Please fill the number of kit to deliver.")
            bResult = False
        End If
        ' The checks do not stop at the first failure, so the message shown is the one from the
        ' last check that failed.
        If decFutureKit <= 0 Then
            Err.SetError(tbx_kitToCreate, "The number of kit to create must be a positive value.")
            bResult = False
        End If
        ' init must have filled tbx_kitAvailable first. With 5 available, an entry of 7 fails here
        ' and the dialog stays open.
        If decFutureKit > CInt(tbx_kitAvailable.Text) Then
            Err.SetError(tbx_kitToCreate, "The number of kit to create must be inferior or equal to the availaible kit quantity.")
            bResult = False
        End If

        ' Only setting DialogResult closes the modal form; on failure it stays open with the error
        ' mark.
        If bResult Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
