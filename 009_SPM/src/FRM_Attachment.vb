''' <summary>
''' Dialog for entering or browsing to a single file path, with an optional title shown in both the
''' window caption and the group box. The caller reads Link and Modified after the dialog closes.
''' Any text change marks the dialog as modified, and OK closes it only when the path is non-empty.
''' </summary>
Public Class FRM_Attachment
    Private m_modified As Boolean = False
    Private m_title As String

    Public Sub New(ByVal title As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_title = title
        initFields()
    End Sub

    Public Sub New(ByVal title As String, ByVal document As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_title = title
        Me.tbx_link.Text = document

        ' Assigning the text above raises TextChanged, which sets the flag, so it is cleared here
        ' to treat the initial document as unmodified.
        m_modified = False
        initFields()
    End Sub

    Public ReadOnly Property Link() As String
        Get
            Return Me.tbx_link.Text
        End Get
    End Property

    Public ReadOnly Property Modified() As Boolean
        Get
            Return m_modified
        End Get
    End Property

    Private Sub initFields()
        ' With an empty title, the designer's captions are kept.
        If m_title <> "" Then
            Me.Text = m_title
            Me.GroupBox1.Text = m_title
        End If
    End Sub

    Private Sub btn_document_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_document.Click
        Using ofd As New OpenFileDialog
        With ofd
            .Multiselect = False
            ' Opens the file picker at the current path when there is one.
            If Me.tbx_link.Text <> "" Then
                .FileName = Me.tbx_link.Text
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    Me.tbx_link.Text = .FileName
                Catch ex As Exception
                End Try
            End If
        End With
        End Using
    End Sub

    Private Sub tbx_link_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_link.TextChanged
        ' Any edit sets the flag, even retyping the original value.
        m_modified = True
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        ' An empty path shows the error and leaves DialogResult unset, so the form stays open.
        If Me.Link = "" Then
            Me.err.SetError(Me.tbx_link, GetLocalStr("Various_FieldCompulsory"))
        Else
            Me.err.Clear()
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
