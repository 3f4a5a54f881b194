Imports MelriVio
Imports Xunit

Public Class CUndoManagerTests

    Private Shared Function NewDataSet() As DataSet
        Dim dts As New DataSet
        Dim tbl As DataTable = dts.Tables.Add("LIGNE")
        tbl.Columns.Add("PN", GetType(String))
        tbl.Rows.Add("A")
        tbl.AcceptChanges()
        Return dts
    End Function

    <Fact>
    Public Sub UnDo_and_ReDo_walk_the_row_changes_of_the_dataset()
        Dim dts As DataSet = NewDataSet()
        Dim undo As New CUndoManager(dts)

        ' Two steps are made: A is edited to B, then C is added. UndoName names the latest step.
        dts.Tables(0).Rows(0)("PN") = "B"
        dts.Tables(0).Rows.Add("C")
        Assert.Equal("Add", undo.UndoName)

        ' UnDo returns the dataset in its earlier state, so the test reassigns dts.
        dts = undo.UnDo()
        Assert.Equal(1, dts.Tables(0).Rows.Count)
        Assert.Equal("B", dts.Tables(0).Rows(0)("PN"))
        Assert.Equal("Add", undo.RedoName)

        dts = undo.UnDo()
        Assert.Equal("A", dts.Tables(0).Rows(0)("PN"))
        Assert.Equal("", undo.UndoName)
        ' With no step left, UndoName is empty and UnDo returns Nothing.
        Assert.Null(undo.UnDo())

        ' Two ReDo calls replay both steps in order, ending with rows B and C.
        undo.ReDo()
        dts = undo.ReDo()
        Assert.Equal(2, dts.Tables(0).Rows.Count)
        Assert.Equal("C", dts.Tables(0).Rows(1)("PN"))
        Assert.Equal("", undo.RedoName)
    End Sub

    <Fact>
    Public Sub An_action_between_startAction_and_endAction_is_one_undo_step()
        Dim dts As DataSet = NewDataSet()
        Dim undo As New CUndoManager(dts)

        ' The two adds made between startAction and endAction form one step named Import.
        undo.startAction("Import")
        dts.Tables(0).Rows.Add("B")
        dts.Tables(0).Rows.Add("C")
        undo.endAction()
        Assert.Equal("Import", undo.UndoName)

        dts = undo.UnDo()
        Assert.Equal(1, dts.Tables(0).Rows.Count)
        ' Calling endAction with no action open throws.
        Assert.Throws(Of Exception)(Sub() undo.endAction())
    End Sub

    <Fact>
    Public Sub Past_ten_steps_the_oldest_becomes_the_state_undo_returns_to()
        Dim dts As DataSet = NewDataSet()
        Dim undo As New CUndoManager(dts)
        ' Eleven edits set V1 to V11. Ten undos reach V1 and an eleventh returns Nothing, so the
        ' original A can no longer be reached.
        For i As Integer = 1 To 11
            dts.Tables(0).Rows(0)("PN") = "V" & i
        Next

        For i As Integer = 1 To 10
            dts = undo.UnDo()
        Next
        Assert.Equal("V1", dts.Tables(0).Rows(0)("PN"))
        Assert.Null(undo.UnDo())
    End Sub

End Class
