''' <summary>
''' Price list wizard: the first PN of the sheet (its row and column); the rows above are headers.
''' </summary>
Public Class usr_pl_selectPN
    Inherits usr_pl_columnChoice

    Public Sub New()
        MyBase.New()
        Me.Title = "Select the first part number"
        Me.LBL.Text = "Click the cell of the first part number"
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Part numbers"
        End Get
    End Property

    Public Overrides Sub onGoNext()
        m_obj.PNRowIndex = m_row
        m_obj.PNColIndex = m_col
    End Sub
End Class
