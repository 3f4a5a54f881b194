Imports System.Windows.Forms


''' <summary>
''' Keeps references to a bank combo box and an account combo box and runs its load step on
''' construction.
''' </summary>
Public Class CComboBankManager

    Dim WithEvents m_cbx_bank As ComboBox
    Dim WithEvents m_cbx_account As ComboBox

    Public Sub New(ByRef cbx_bank As ComboBox, ByRef cbx_account As ComboBox)
        m_cbx_bank = cbx_bank
        m_cbx_account = cbx_account
        load()
    End Sub

    Private Sub load()

    End Sub

End Class
