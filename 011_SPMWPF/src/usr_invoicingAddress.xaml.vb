''' <summary>
''' Declares the code-behind class of a XAML control; it adds no members.
''' </summary>
Public Class usr_invoicingAddress

End Class
