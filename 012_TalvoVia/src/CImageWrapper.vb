' Holds an image as encoded bytes so it can be serialized, and decodes a fresh Image from them on
' each ToImage call.
Imports System.Drawing

<Serializable()> _
Public Class CImageWrapper
    Private m_bytes() As Byte
    Public Sub New(ByVal img As Image)
        Try
            Using ms As New System.IO.MemoryStream()
                img.Save(ms, img.RawFormat)
                m_bytes = ms.ToArray
            End Using
        Catch ex As Exception
            Using ms As New System.IO.MemoryStream()
                img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                m_bytes = ms.ToArray
            End Using
        End Try
    End Sub
    Public Function ToImage() As Image
        Return Image.FromStream(New System.IO.MemoryStream(m_bytes))
    End Function
End Class
