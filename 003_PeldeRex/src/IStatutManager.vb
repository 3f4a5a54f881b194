''' <summary>
''' Supplies a BindingSource with the display and value member names a WinForms list control needs
''' for data binding.
''' </summary>
Public Interface IStatutManager
    ReadOnly Property DisplayMember() As String
    ReadOnly Property ValueMember() As String
    ReadOnly Property Bind() As System.Windows.Forms.BindingSource

End Interface
