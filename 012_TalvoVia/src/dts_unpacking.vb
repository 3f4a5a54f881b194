' Turns edits to three reminder-table columns into separate events, each carrying the changed row,
' so listeners need not filter ColumnChanged themselves.
Imports System
Imports System.Data


Partial Class dts_unpacking
    Inherits DataSet

#Region "Partial Class"

    Partial Class TBL_REMINDERDataTable

#Region "Columns Events"

        ''' <summary>
        ''' The event raised names the column; only the row is passed.
        ''' </summary>
        Public Event onPhysicallyReceivedChanging(ByVal sender As DataRow)
        Public Event onPartiallyReceivedChanging(ByVal sender As DataRow)
        Public Event onIDUnpackByChanging(ByVal sender As DataRow)

#End Region


        ''' <summary>
        ''' DataTable raises ColumnChanged after storing the new value, so handlers read updated
        ''' data; other columns raise nothing.
        ''' </summary>
        Private Sub TBL_REMINDERDataTable_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanged
            Select Case e.Column.ColumnName

                Case PHYSICALLYRECEIVEDColumn.ColumnName
                    RaiseEvent onPhysicallyReceivedChanging(e.Row)
                Case PARTIALLYRECEIVEDColumn.ColumnName
                    RaiseEvent onPartiallyReceivedChanging(e.Row)
                Case IDUNPACK_BYColumn.ColumnName
                    RaiseEvent onIDUnpackByChanging(e.Row)
            End Select

        End Sub

    End Class

#End Region

End Class
