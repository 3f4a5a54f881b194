''' <summary>
''' Shows an image in PB and resizes the window to the image's own size each time the Image property
''' is set.
''' </summary>
Public Class FRM_PictureViewer
    Private m_image As Image
    Property Image() As Image
        Get
            Return m_image
        End Get
        Set(ByVal value As Image)
            m_image = value
            setImage()
        End Set
    End Property

    Private Sub setImage()
        Me.Size = m_image.Size
        Me.PB.Image = m_image
    End Sub
End Class
