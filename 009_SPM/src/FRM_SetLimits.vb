''' <summary>
''' Holds a single CSetLimits record, which callers set and read through Data.
''' </summary>
Public Class FRM_SetLimits

    Private m_data As CSetLimits

    ''' <summary>
    ''' Holds the min, max and reorder quantities for one reference at one depot. IdRef and IdDepot
    ''' identify the record, and PN and Depot hold its text.
    ''' </summary>
    Public Class CSetLimits
        Public Property IdRef As Integer
        Public Property PN As String
        Public Property MinQty As Decimal
        Public Property MaxQty As Decimal
        Public Property ReapproQty As Decimal
        Public Property IdDepot As Integer
        Public Property Depot As String
    End Class

    Public Property Data As CSetLimits
        Get
            Return Me.m_data
        End Get
        Set(ByVal value As CSetLimits)
            Me.m_data = value
        End Set
    End Property
End Class
