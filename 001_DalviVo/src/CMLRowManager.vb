Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Windows.Data
Imports MelriVio

''' <summary>
''' Puts the lines of a DataSet's first table in a grid as CMLRow items, ordered by rank
''' (CMLConfig.RangColumnName). Adding a line and moving one up or down renumber the ranks and
''' make one step of the undo manager.
''' </summary>
Public Class CMLRowManager
    Private m_dts As DataSet
    Private m_grid As Microsoft.Windows.Controls.DataGrid
    Private m_config As CMLConfig
    Private m_undo As CUndoManager
    Private m_rows As ObservableCollection(Of CMLRow)
    Private m_view As ICollectionView

    Public Sub New(ByVal dts As DataSet, ByVal grid As Microsoft.Windows.Controls.DataGrid, ByVal config As CMLConfig, ByVal undo As CUndoManager)
        m_grid = grid
        m_config = config
        m_undo = undo
        generate(dts)
    End Sub

    Public ReadOnly Property Config() As CMLConfig
        Get
            Return m_config
        End Get
    End Property

    Public ReadOnly Property View() As ICollectionView
        Get
            Return m_view
        End Get
    End Property

    ''' <summary>
    ''' (Re)builds the lines from dts (the undo manager hands back a new copy) and binds the grid to them.
    ''' </summary>
    Public Sub generate(ByVal dts As DataSet)
        m_dts = dts
        m_rows = New ObservableCollection(Of CMLRow)
        For Each rv As DataRowView In dts.Tables(0).DefaultView
            m_rows.Add(New CMLRow(Me, rv))
        Next
        m_view = New ListCollectionView(m_rows)
        m_view.SortDescriptions.Add(New SortDescription("Rang", ListSortDirection.Ascending))
        m_grid.ItemsSource = m_view
    End Sub

    ''' <summary>
    ''' Copies dr (a row of another table of the same shape) into the lines at rank position; a
    ''' position past the end puts it last. The lines from that rank on move down one.
    ''' </summary>
    Public Sub addRow(ByVal dr As DataRow, ByVal position As Integer)
        Dim table As DataTable = m_dts.Tables(0)
        Dim rang As Integer = Math.Min(position, m_rows.Count + 1)
        m_undo.startAction("addRow")
        For Each r As CMLRow In m_rows
            If r.Rang >= rang Then r.Rang += 1
        Next
        table.ImportRow(dr)
        Dim newRow As DataRow = table.Rows(table.Rows.Count - 1)
        newRow(m_config.RangColumnName) = rang
        For Each rv As DataRowView In table.DefaultView
            If rv.Row Is newRow Then m_rows.Add(New CMLRow(Me, rv))
        Next
        m_undo.endAction()
        m_view.Refresh()
    End Sub

    ''' <summary>Moves the current line one rank up.</summary>
    Public Sub Up()
        move(-1)
    End Sub

    ''' <summary>Moves the current line one rank down.</summary>
    Public Sub Down()
        move(1)
    End Sub

    ''' <summary>
    ''' Swaps the rank of the current line with that of its neighbour in the view; nothing happens
    ''' at either end or without a current line.
    ''' </summary>
    Private Sub move(ByVal offset As Integer)
        Dim current As CMLRow = TryCast(m_view.CurrentItem, CMLRow)
        If current Is Nothing Then Return
        Dim ordered As List(Of CMLRow) = m_view.Cast(Of CMLRow).ToList
        Dim i As Integer = ordered.IndexOf(current) + offset
        If i < 0 OrElse i >= ordered.Count Then Return
        Dim other As CMLRow = ordered(i)
        m_undo.startAction(If(offset < 0, "Up", "Down"))
        Dim rang As Integer = current.Rang
        current.Rang = other.Rang
        other.Rang = rang
        m_undo.endAction()
        m_view.Refresh()
        m_view.MoveCurrentTo(current)
    End Sub

    ''' <summary>
    ''' Suspends the group calculations until UnBlocCalc. The lines here carry no group level, hence
    ''' no calculated column: there is nothing to suspend.
    ''' </summary>
    Public Sub BlocCalc()
    End Sub

    Public Sub UnBlocCalc()
    End Sub
End Class
