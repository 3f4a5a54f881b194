''' <summary>
''' Holds one grouping level: the columns whose values make up the group key and the calculated
''' columns for that level.
''' </summary>
Public Class CMLGroupLevel
    Dim m_groupList As New List(Of CMLGroupColumn)
    Dim m_calcList As New List(Of CMLCalcColumn)
    Public ReadOnly Property GroupColumns() As List(Of CMLGroupColumn)
        Get
            Return m_groupList
        End Get
    End Property
    Public ReadOnly Property CalcColumns() As List(Of CMLCalcColumn)
        Get
            Return m_calcList
        End Get
    End Property

End Class
''' <summary>
''' Group levels in order; the level at index 0 is read first when keys are built.
''' </summary>
Public Class CMLGroupList
    Dim m_list As New List(Of CMLGroupLevel)
    Public ReadOnly Property Levels() As List(Of CMLGroupLevel)
        Get
            Return m_list
        End Get
    End Property
    Public Sub add(ByVal group As CMLGroupLevel)
        m_list.Add(group)
    End Sub

    ''' <summary>
    ''' Joins with "_" the non-null group column values of r's first data child, over levels 0 to
    ''' level-1 for a principal row and 0 to level-2 otherwise. For example, level 2 with a
    ''' principal row and values "A" and "B" gives "A_B". With no levels, the key is r.Rang as text.
    ''' </summary>
    Friend Function getID(ByVal r As CMLRow, ByVal level As Integer) As String
        Dim id As String = ""
        ' Calculation stays blocked for the whole call, and each return path unblocks it.
        r.Manager.BlocCalc()
        If Me.Levels.Count = 0 Then
            id = r.Rang.ToString
        Else
            Dim numcolGroup As Integer
            If r.IsPrincipal Then numcolGroup = 1 Else numcolGroup = 2
            Dim isDetected As Boolean = False

            ' A deleted or detached row goes through RejectChanges before its children are read,
            ' and Delete is called on it again before returning.
            If r.Row.RowState = DataRowState.Deleted OrElse r.Row.RowState = DataRowState.Detached Then
                isDetected = True
            End If
            If isDetected Then r.Row.RejectChanges()

            Dim ls As List(Of CMLRow) = r.ChildsAll_Data
            ' With no data child there is no row to read values from, so the key is empty.
            If ls.Count = 0 Then
                If isDetected Then r.Row.Delete()
                r.Manager.UnBlocCalc()
                Return ""
            End If
            Dim templateRow As CMLRow = ls(0)
            For j As Integer = 0 To level - numcolGroup
                Dim gpLevel As CMLGroupLevel = Me.Levels(j)
                For Each gp As CMLGroupColumn In gpLevel.GroupColumns
                    If TypeOf (templateRow.Row.Item(gp.ColumnName)) IsNot System.DBNull Then
                        id = id & templateRow.Row.Item(gp.ColumnName).ToString & "_"
                    End If
                Next

            Next
            ' Removes the trailing underscore. If every value was null, the key stays empty.
            If id <> "" Then id = id.Remove(id.LastIndexOf("_"))

            If isDetected Then r.Row.Delete()
        End If
        r.Manager.UnBlocCalc()
        Return id
    End Function
End Class
