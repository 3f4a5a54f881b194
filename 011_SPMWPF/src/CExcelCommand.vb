' Exposes a command, created on first access, that raises ExcelEvent with the grid of the
' CGridBinderWPF passed to the constructor and with the binder itself. The actual work is left to
' whoever handles the event.
Imports LorneNo
Imports System.Windows.Input
Public Class CExcelCommand

    Private m_excelCommand As ICommand
    Public ReadOnly Property ExcelCommand As ICommand
        Get
            If m_excelCommand Is Nothing Then
                m_excelCommand = New RelayCommand(AddressOf excel)
            End If
            Return m_excelCommand
        End Get
    End Property
    Public Event ExcelEvent(grid As Microsoft.Windows.Controls.DataGrid, gb As CGridBinderWPF)
    Private Sub excel()
        RaiseEvent ExcelEvent(Me.m_gb.Grid, Me.m_gb)
    End Sub

    Public Sub New(gb As CGridBinderWPF)
        Me.m_gb = gb

    End Sub
    Private m_gb As CGridBinderWPF
End Class
