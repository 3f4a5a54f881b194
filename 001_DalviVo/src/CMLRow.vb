''' <summary>
''' One line of a CMLRowManager: the data row of the lines table and its view (RV), which the grid
''' columns bind to in multi mode ("Row." and "RV." paths).
''' </summary>
Public Class CMLRow
    Private m_manager As CMLRowManager
    Private m_rv As DataRowView

    Friend Sub New(ByVal manager As CMLRowManager, ByVal rv As DataRowView)
        m_manager = manager
        m_rv = rv
    End Sub

    Public ReadOnly Property Manager() As CMLRowManager
        Get
            Return m_manager
        End Get
    End Property

    Public ReadOnly Property Row() As DataRow
        Get
            Return m_rv.Row
        End Get
    End Property

    Public ReadOnly Property RV() As DataRowView
        Get
            Return m_rv
        End Get
    End Property

    ''' <summary>
    ''' The line's rank, read from and written to the column CMLConfig.RangColumnName.
    ''' </summary>
    Public Property Rang() As Integer
        Get
            Return CInt(Row(m_manager.Config.RangColumnName))
        End Get
        Set(ByVal value As Integer)
            Row(m_manager.Config.RangColumnName) = value
        End Set
    End Property

    ''' <summary>
    ''' Data lines stand at level 1 (no group level above them).
    ''' </summary>
    Public ReadOnly Property Level() As Integer
        Get
            Return 1
        End Get
    End Property

    ''' <summary>
    ''' A data line is a principal line (not a group row).
    ''' </summary>
    Public ReadOnly Property IsPrincipal() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The data lines that this line stands for: a data line stands for itself.
    ''' </summary>
    Public ReadOnly Property ChildsAll_Data() As List(Of CMLRow)
        Get
            Return New List(Of CMLRow) From {Me}
        End Get
    End Property
End Class
