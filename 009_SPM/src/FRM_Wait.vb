''' <summary>
''' A waiting window that closes itself: a timer started in either constructor closes the form once
''' m_NbAttente drops to zero or below, and leaving the form stops that timer. When built with a
''' lock object, loading the form releases that monitor, so the creating code must hold it
''' beforehand. SetFermetureDemandee sets a flag shared by every instance, after which any instance
''' closes when its visibility changes.
''' </summary>
Public Class FRM_Wait
    Private Shared m_FermetureDemandee As Boolean = Nothing

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Timer1.Enabled = True
    End Sub

    Private m_objLock As Object
    Public Sub New(ByVal lockObject As Object)
        MyBase.New()
        m_objLock = lockObject
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Timer1.Enabled = True
    End Sub

    Private Sub FRM_Wait_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Timer1.Enabled = False
    End Sub

    Private Sub FRM_Wait_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If m_objLock IsNot Nothing Then
            System.Threading.Monitor.Exit(m_objLock)
        End If
    End Sub

    Public Sub SetFermetureDemandee()
        m_FermetureDemandee = True
    End Sub

    Private Sub FRM_Wait_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If m_FermetureDemandee Then
            Windows.Forms.Application.DoEvents()
            Me.Close()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If m_NbAttente <= 0 Then
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub


End Class
