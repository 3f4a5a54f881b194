#If MYSPREAD <> 1 Then
''' <summary>
''' Column chooser of CGridBinder2: puts the icon cell of the binder in the grid's top-left corner.
''' </summary>
Public Class CColumnChooser
    Private m_gb As CGridBinder2

    Public Sub New(gb As CGridBinder2)
        m_gb = gb
    End Sub

    Public Sub initColumnChooser()
        m_gb.Grid.TopLeftHeaderCell = New CTopLeftHeaderCell(m_gb.Icon)
    End Sub
End Class
#End If
