''' <summary>
''' Price list wizard, one price per row (horizontal mode): the column of the minimum order
''' quantity.
''' </summary>
Public Class usr_pl_price_horizontal_MOQ
    Inherits usr_pl_columnChoice

    Public Sub New()
        MyBase.New()
        Me.Title = "Select the MOQ column"
        Me.LBL.Text = "Click a cell of the column containing the MOQ"
    End Sub

    Protected Overrides ReadOnly Property Applicable() As Boolean
        Get
            Return Not m_obj.ModeVertical
        End Get
    End Property

    Public Overrides Sub onGoNext()
        If Applicable Then m_obj.MOQColIndex = m_col
    End Sub
End Class
