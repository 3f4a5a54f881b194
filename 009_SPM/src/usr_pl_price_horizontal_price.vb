''' <summary>
''' Price list wizard, one price per row (horizontal mode): the column of the price.
''' </summary>
Public Class usr_pl_price_horizontal_price
    Inherits usr_pl_columnChoice

    Public Sub New()
        MyBase.New()
        Me.Title = "Select the price column"
        Me.LBL.Text = "Click a cell of the column containing the price"
    End Sub

    Protected Overrides ReadOnly Property Applicable() As Boolean
        Get
            Return Not m_obj.ModeVertical
        End Get
    End Property

    ''' <summary>
    ''' The base check runs first and asks for a clicked cell. The PN check applies only in
    ''' horizontal mode, against the column chosen on the first-PN page.
    ''' </summary>
    Public Overrides Function AllowNext() As Boolean
        If Not MyBase.AllowNext() Then Return False
        If Applicable AndAlso m_col = m_obj.PNColIndex Then
            EP.SetError(TBX_Colonne, "Price columns cannot be the PN's column")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' In vertical mode PriceColIndex is left as it was.
    ''' </summary>
    Public Overrides Sub onGoNext()
        If Applicable Then m_obj.PriceColIndex = m_col
    End Sub
End Class
