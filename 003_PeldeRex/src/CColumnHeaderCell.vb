' Gives each column header cell its own context menu with a single "Choose color" entry. The
' colour picked in the dialog becomes the default back colour of the whole column. It is also kept
' as the starting colour the next time the dialog opens.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Public Class CColumnHeaderCell
    Inherits DataGridViewColumnHeaderCell
    Private WithEvents m_ctx As ContextMenuStrip
    Private m_color As Color = Color.White

    Sub New()
        init()
    End Sub

    Private Sub init()
        m_ctx = New ContextMenuStrip
        Dim item As New ToolStripLabel("Choose color")
        item.Width = 100
        m_ctx.Items.Add(item)
        m_ctx.Width = 500
        Me.ContextMenuStrip = m_ctx
        AddHandler item.Click, AddressOf chooseColor
    End Sub

    Private Sub chooseColor(ByVal sender As Object, ByVal e As EventArgs)
        Using cd As New ColorDialog
        cd.Color = m_color
        If cd.ShowDialog = DialogResult.OK Then
            m_color = cd.Color
            ' Sets the colour on the column's DefaultCellStyle, so every cell in the column is
            ' painted, not just the header.
            Me.DataGridView.Columns(Me.ColumnIndex).DefaultCellStyle.BackColor = m_color

        End If
        End Using
    End Sub

End Class
