' Shows a read-only text box that tells the user whether a CCert object holds certificate lines.
' Assigning Certif rebuilds the balloon tooltip from getCertifText and forces a repaint. OnPaint
' then centres the "Certif" image over the box whenever the CCert has at least one TBL_CERTIF_LGNE
' row. Under Mono, WndProc calls OnPaint itself after each paint message.
Imports TalvoVia
Imports TalvoVia.Dataset_Simple

Public Class CCertifTextBox
    Inherits TextBox


    Private m_certifs As CCert
    Private m_tooltip As ToolTip

    Public Sub New()
        MyBase.New()
        m_tooltip = New ToolTip
        m_tooltip.IsBalloon = True
        ' With 1 ms delays the tooltip appears at once, and the 900000 ms (15 minute) AutoPopDelay
        ' keeps it open while the pointer stays on the box.
        m_tooltip.ReshowDelay = 1
        m_tooltip.InitialDelay = 1
        m_tooltip.AutoPopDelay = 900000
        Me.ReadOnly = True
        Cursor = Cursors.Default
        ' UserPaint makes WinForms route painting through OnPaint, which draws the certificate
        ' icon.
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Public WriteOnly Property Certif() As CCert
        Set(ByVal value As CCert)
            m_certifs = value
            afficheCertifs()
        End Set
    End Property

    Private Sub afficheCertifs()

        ' The same three-part test appears in OnPaint, so the tooltip and the icon appear together
        ' or not at all; a null CCert, a null DTS or zero rows clears both.
        If (Not m_certifs Is Nothing) AndAlso _
         (Not m_certifs.DTS Is Nothing) AndAlso m_certifs.DTS.TBL_CERTIF_LGNE.Rows.Count > 0 Then
            Dim strToolTip As String
            strToolTip = getCertifText(m_certifs)
            m_tooltip.SetToolTip(Me, strToolTip)
        Else
            m_tooltip.RemoveAll()
        End If

        ' Invalidate followed by Update repaints at once, so the icon shows or disappears as soon
        ' as Certif is set.
        Invalidate()
        Update()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        If (Not m_certifs Is Nothing) AndAlso _
         (Not m_certifs.DTS Is Nothing) AndAlso m_certifs.DTS.TBL_CERTIF_LGNE.Rows.Count > 0 Then
            ' Draw the Certif image:
            Dim image As Image = CType(images.GetObject("Certif"), Image)
            ' `/` divides as floating point and the result is rounded when stored in an Integer: a
            ' box 101 wide and an image 16 wide give 50.5 - 8 = 42.5, stored as 42.
            Dim x As Integer = (Width / 2 - image.Width / 2)
            Dim y As Integer = (Height / 2 - image.Height / 2) - 1
            e.Graphics.DrawImage(image, x, y)
        End If
    End Sub

    ''' <summary>
    ''' Mono's TextBox paints itself and never calls OnPaint, even with UserPaint: there the icon is drawn after it.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' &HF is WM_PAINT, and the Mono.Runtime type only exists under Mono, so the extra draw
        ' never runs on .NET.
        If m.Msg = &HF AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
            Using g As Graphics = CreateGraphics()
                OnPaint(New PaintEventArgs(g, ClientRectangle))
            End Using
        End If
    End Sub

End Class
