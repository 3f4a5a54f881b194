' Shared filter column name and marker values for the list-mode header rows.
Imports System

Public Class CConst
    Public Shared colFiltre As String = "colFiltre"
    Public Shared rowPrincipaleValue As Integer = 20
    Public Shared rowSecondaireValue As Integer = 19
End Class
