''' <summary>
''' PN import preview (one row per PN read from the import file), bound by the wizard page
''' usr_PNImport_Preview and sent to RSPN.insertPNImport.
''' </summary>
<Global.System.Serializable()> _
Public Class dts_PNImport
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Adding the table here gives every dts_PNImport one empty TBL_PNImport table, which the
    ''' TBL_PNImport property finds again only by that exact name.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dts_PNImport"
        Me.Tables.Add(New TBL_PNImportDataTable())
    End Sub

    ''' <summary>
    ''' Builds the tables, then reads the rows sent across (remoting).
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Me.New runs first, so the typed table and its columns are already in Tables when
        ' GetSerializationData reads the serialized content.
        Me.New()
        Me.GetSerializationData(info, context)
    End Sub

    Public ReadOnly Property TBL_PNImport() As TBL_PNImportDataTable
        Get
            ' Returns Nothing if no table has this name, and the cast throws if a plain DataTable
            ' sits under the name.
            Return CType(Me.Tables("TBL_PNImport"), TBL_PNImportDataTable)
        End Get
    End Property

    ''' <summary>
    ''' A plain DataTable with no typed row class, so callers reach cells by the column names below;
    ''' a renamed column fails at run time with an ArgumentException, not at compile time.
    ''' </summary>
    <Global.System.Serializable()> _
    Public Class TBL_PNImportDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_PNImport"
            ' The order of these calls fixes the column ordinals. No primary key or constraint is
            ' declared, so duplicate PN values are accepted and every cell stays DBNull until set.
            Me.Columns.Add("PN", GetType(String))
            Me.Columns.Add("PNISFOUND", GetType(Boolean))
            Me.Columns.Add("PNISVALID", GetType(Boolean))
            Me.Columns.Add("DESC", GetType(String))
            Me.Columns.Add("IDDESC", GetType(String))
            Me.Columns.Add("DESCISFOUND", GetType(Boolean))
            Me.Columns.Add("DESCTOUPDATE", GetType(Boolean))
            Me.Columns.Add("IDFAMILLE", GetType(String))
            Me.Columns.Add("FAMILLE", GetType(String))
            Me.Columns.Add("IDFABRIQUANT", GetType(String))
            Me.Columns.Add("FABRIQUANT", GetType(String))
            Me.Columns.Add("IDUOM", GetType(String))
            Me.Columns.Add("UOM", GetType(String))
            Me.Columns.Add("IDEFFECTIVITE", GetType(String))
            Me.Columns.Add("EFFECTIVITE", GetType(String))
            Me.Columns.Add("SERIALISABLE", GetType(Boolean))
            Me.Columns.Add("REPARABLE", GetType(Boolean))
            Me.Columns.Add("ROTABLE", GetType(Boolean))
            Me.Columns.Add("VALIDSERIALISABLE", GetType(Boolean))
            Me.Columns.Add("VALIDREPARABLE", GetType(Boolean))
            Me.Columns.Add("VALIDROTABLE", GetType(Boolean))
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base class rebuilds the columns from the serialized data; the column-adding
            ' constructor above is not run on this path.
            MyBase.New(info, context)
        End Sub

        ''' <summary>
        ''' Clone and Copy create their new table through this override, so copies keep the
        ''' TBL_PNImportDataTable type.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_PNImportDataTable()
        End Function
    End Class

End Class
