''' <summary>
''' Reports itself as neither sortable, nor advanced-sortable, nor editable by overriding those
''' three capability properties to return False, so controls bound to it offer none of these.
''' </summary>
Public Class CBindingSourceNotSortable
    Inherits BindingSource
    Public Overrides ReadOnly Property SupportsSorting() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property SupportsAdvancedSorting() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property AllowEdit() As Boolean
        Get
            Return False
        End Get
    End Property

End Class
