Public Class FRM_WebBrowser

    Private m_url As String
    Private m_titre As String
    Public Sub New(ByVal url As String, ByVal titre As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_url = url
        m_titre = titre
    End Sub

    ''' <summary>
    ''' Call only after Show; the ActiveX control needs its window first.
    ''' </summary>
    Public Sub Navigate()
        wb.Navigate2(m_url)
    End Sub

    ''' <summary>
    ''' Caption is set here, so titre is fixed before Show.
    ''' </summary>
    Private Sub FRM_WebBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "SPM Navigator -- " + m_titre
    End Sub

End Class
