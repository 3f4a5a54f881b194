' Base for grid styles. apply sets the common row height and user permissions and gives frozen
' columns the row-header background. It calls the subclass's applyStyle last, so a subclass can
' override any of these settings.
Imports System.Windows.Forms
Public MustInherit Class CGridStyle

    Protected WithEvents m_grid As DataGridView

    Public Sub New(ByVal grid As DataGridView)
        Me.m_grid = grid
    End Sub
    Protected MustOverride Sub applyStyle()

    Public Sub apply()
        m_grid.RowTemplate.Height = 18
        m_grid.AllowUserToOrderColumns = True
        m_grid.AllowUserToResizeColumns = True
        m_grid.AllowUserToAddRows = False
        m_grid.AllowUserToDeleteRows = False
        m_grid.AllowUserToResizeRows = False
        ' Only columns already frozen when apply runs get the header color.
        For Each col As DataGridViewColumn In m_grid.Columns
            If col.Frozen = True Then
                col.DefaultCellStyle.BackColor = m_grid.RowHeadersDefaultCellStyle.BackColor
            End If
        Next
        Me.applyStyle()

    End Sub

    Private Sub m_grid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_grid.MouseDown

    End Sub
End Class
