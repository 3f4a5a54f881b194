' Edits a single scrap row in a DTS_Scrap dataset, either a new one created with one empty row or
' one supplied by the caller. On load, the date picker format is set and the binding sources are
' attached. OK and Cancel only set the dialog result. The caller then reads Scrap, which commits
' pending edits first.
Imports TalvoVia

Public Class FRM_Scrap
    Private m_scrap As DTS_Scrap

    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_scrap = New DTS_Scrap
        ' Line reads row 0, so this row must exist before Line is used.
        m_scrap.TBL_SCRAP.AddTBL_SCRAPRow(m_scrap.TBL_SCRAP.NewTBL_SCRAPRow)
        Line.DATESCRAP = dtp.Value
    End Sub

    Sub New(ByVal dts As DTS_Scrap)

        InitializeComponent()
        ' The supplied dataset must already hold a TBL_SCRAP row, because Line reads row 0 without
        ' checking.
        m_scrap = dts
    End Sub
    Private Sub initDTP()
        dtp.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub
    Private Sub bind()
        Bind_Devise.DataSource = DonneesStandard
        Bind_Scrap.DataSource = m_scrap

        Bind_Devise.ResetBindings(False)
        Bind_Scrap.ResetBindings(False)

    End Sub
    Private ReadOnly Property Line() As DTS_Scrap.TBL_SCRAPRow
        Get
            Return m_scrap.TBL_SCRAP.Rows(0)
        End Get
    End Property

    Public ReadOnly Property Scrap() As DTS_Scrap
        Get

            ' Commits values still being edited in bound controls into the row before the dataset
            ' is returned.
            Bind_Scrap.EndEdit()
            Return m_scrap
        End Get
    End Property

    Private Sub btn_ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FRM_Scrap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initDTP()
        bind()
    End Sub

    Private Sub btn_document_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_document.Click
        Dim dlg As New OpenFileDialog
        dlg.Multiselect = False
        ' The stored path is preselected only when LINK is not null, since reading a null typed
        ' column throws.
        If Not Me.Line.IsLINKNull Then
            dlg.FileName = Me.Line.LINK
        End If
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Line.LINK = dlg.FileName
                ' Refreshes the bound controls so they show the new LINK.
                Bind_Scrap.ResetBindings(False)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
