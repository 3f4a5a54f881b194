''' <summary>
''' A dialog that, once constructed, passes a line ID, a reference ID and the withPN flag to
''' PL.initLgne. The window widens to 700 when withPN is true, and Cancel sets DialogResult.Cancel.
''' </summary>
Public Class frm_PicturesManager
    Private m_idlgne As Integer
    Private m_idref As Integer
    Private m_withPN As Boolean

    Public Sub New(ByVal idlgne As Integer, ByVal idref As Integer, Optional ByVal withPN As Boolean = False)
		
        InitializeComponent()
		
        m_idlgne = idlgne
        m_idref = idref
        m_withPN = withPN
        If m_withPN Then Me.Width = 700
        Init()
    End Sub

    Private Sub Init()
        PL.initLgne(m_idlgne, m_idref, m_withPN)
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
