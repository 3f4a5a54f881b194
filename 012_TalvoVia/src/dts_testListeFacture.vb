''' <summary>
''' List of test invoices; the grid descriptor of the list gives its columns when it is loaded.
''' </summary>
<Global.System.Serializable()> _
Public Class dts_testListeFacture
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dts_testListeFacture"
        ' The constructor registers the only table under the name the typed property looks up. No
        ' columns are declared here, so rows hold only the columns added to the table at run time.
        Me.Tables.Add(New TBL_LISTE_TEST_FACTUREDataTable())
    End Sub

    ''' <summary>
    ''' Builds the tables, then reads the rows sent across (remoting).
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        Me.New()
        Me.GetSerializationData(info, context)
    End Sub

    Public ReadOnly Property TBL_LISTE_TEST_FACTURE() As TBL_LISTE_TEST_FACTUREDataTable
        Get
            ' CType returns Nothing when no table of that name is left. It throws
            ' InvalidCastException when a plain DataTable has taken that name.
            Return CType(Me.Tables("TBL_LISTE_TEST_FACTURE"), TBL_LISTE_TEST_FACTUREDataTable)
        End Get
    End Property

    <Global.System.Serializable()> _
    Public Class TBL_LISTE_TEST_FACTUREDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_LISTE_TEST_FACTURERow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_LISTE_TEST_FACTURE"
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As TBL_LISTE_TEST_FACTURERow
            Get
                ' DataRowCollection throws IndexOutOfRangeException for an index outside 0 to
                ' Count - 1.
                Return CType(Me.Rows(index), TBL_LISTE_TEST_FACTURERow)
            End Get
        End Property

        Public Function NewTBL_LISTE_TEST_FACTURERow() As TBL_LISTE_TEST_FACTURERow
            ' NewRow builds its row through NewRowFromBuilder, so the cast cannot fail. The row
            ' stays detached until AddTBL_LISTE_TEST_FACTURERow adds it.
            Return CType(Me.NewRow(), TBL_LISTE_TEST_FACTURERow)
        End Function

        Public Overloads Sub AddTBL_LISTE_TEST_FACTURERow(ByVal row As TBL_LISTE_TEST_FACTURERow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' DataTable calls CreateInstance when it clones or copies itself, so copies keep the typed
        ''' table class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_LISTE_TEST_FACTUREDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_LISTE_TEST_FACTURERow(builder)
        End Function

        ''' <summary>
        ''' GetRowType tells the base table which row class its typed rows use.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_LISTE_TEST_FACTURERow)
        End Function
    End Class

    Public Class TBL_LISTE_TEST_FACTURERow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Friend keeps row creation inside the assembly, where it goes through the table's
        ''' NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
