' Makes a right click on a row of the wrapped DataGridView select that row alone, and moves the
' bound BindingSource to it, so later actions apply to the clicked row.
Option Explicit On 
Option Strict On

Imports System.Windows.Forms

Public Class CDatagridviewSelectionManager
    Private WithEvents m_dtg As DataGridView
    Public Sub New(ByRef dtg As DataGridView)
        m_dtg = dtg
    End Sub

    Private Sub m_dtg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_dtg.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = m_dtg.HitTest(e.X, e.Y)
            ' Clicks on headers or empty space give a RowIndex of -1 and are ignored.
            If hti.RowIndex > -1 Then
                ' Right-clicking a row that is already selected keeps the current multi-row
                ' selection as it is.
                If Not m_dtg.Rows(hti.RowIndex).Selected Then
                    Dim i As Integer
                    Dim selectedRows As DataGridViewSelectedRowCollection = m_dtg.SelectedRows
                    For i = 0 To selectedRows.Count - 1
                        selectedRows(i).Selected = False
                    Next
                    m_dtg.Rows(hti.RowIndex).Selected = True

                    If Not m_dtg.DataSource Is Nothing Then
                        If TypeOf m_dtg.DataSource Is System.Windows.Forms.BindingSource Then
                            Dim bds As BindingSource = CType(m_dtg.DataSource, BindingSource)
                            ' Moves the current item of the BindingSource so that controls bound
                            ' to the same source follow the clicked row.
                            bds.Position = hti.RowIndex
                        End If
                    End If
                End If
            End If
        End If

    End Sub
End Class
