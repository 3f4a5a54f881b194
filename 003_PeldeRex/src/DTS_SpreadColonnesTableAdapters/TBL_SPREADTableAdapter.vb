' Loads and saves rows of the SQL Server table SPREAD as the TBL_SPREAD table of the
' DTS_SpreadColonnes typed dataset, all through one SqlDataAdapter. The connection, the adapter
' with its insert, update and delete commands, and the one-element select command array are each
' built lazily on first use, and the Connection setter pushes a new connection into every command
' already built. Fill and GetData run the select, which returns only rows whose NEW is 1. The
' table, dataset and row Update overloads let the adapter choose insert, update or delete per row
' state. The parameterised Insert, Update and Delete methods fill parameters by position and
' execute directly, and updates and deletes match all nine original column values.
Namespace DTS_SpreadColonnesTableAdapters
    
    ''' <summary>
    ''' Component-based adapter for TBL_SPREAD. Every public data method goes through the lazily
    ''' built Adapter and CommandCollection properties, never the raw fields, so callers need no
    ''' setup step beyond construction. Changing the connection string means either assigning
    ''' Connection or changing the application setting read in InitConnection.
    ''' </summary>
    <Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _
        ", Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.DataObjectAttribute(true)>  _
    Public Class TBL_SPREADTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        ''' <summary>
        ''' Built by InitAdapter on first access to Adapter. It holds the table mapping plus the
        ''' insert, update and delete commands. Fill and GetData set its SelectCommand just before
        ''' each use.
        ''' </summary>
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        ''' <summary>
        ''' Shared by every command this class builds. It stays Nothing until the Connection getter
        ''' or the setter fills it.
        ''' </summary>
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        ''' <summary>
        ''' Holds the select query used by Fill and GetData at index 0. It is created lazily because
        ''' building it reads Connection, which may itself have to be created first.
        ''' </summary>
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        ''' <summary>
        ''' When True, Fill empties the target table before loading, so the table holds only what
        ''' the query just returned.
        ''' </summary>
        Private _clearBeforeFill As Boolean

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                ' Lazy creation. InitAdapter reads Me.Connection, so asking for the adapter can
                ' also create the default connection as a side effect.
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                ' Without an assigned connection, the getter builds one from the application
                ' settings the first time it is read, and later reads return that same object.
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                ' The field is stored before the Adapter property is touched below. If the adapter
                ' does not exist yet, InitAdapter builds its commands from Me.Connection, so they
                ' already pick up this new value rather than the settings connection.
                Me._connection = value
                ' Each adapter command is checked for Nothing before its connection is replaced.
                ' Reading Me.Adapter here builds the adapter if it has not been built yet.
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                ' The select command lives outside the adapter, in CommandCollection, so it is
                ' rewired separately. Reading CommandCollection creates the array if it did not
                ' exist, which also reads the freshly stored connection.
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        ' Every command in the array is rewired, so a query added to
                        ' InitCommandCollection later follows connection changes without edits
                        ' here.
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                ' Same lazy pattern as Adapter. InitCommandCollection is run at most once per
                ' instance unless the field is reset.
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitAdapter()
            ' The adapter gets one table mapping and three write commands. It gets no
            ' SelectCommand here, because Fill and GetData assign CommandCollection(0) each time
            ' they run.
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping
            ' "Table" is the name a data adapter gives the first result set it reads. Mapping it
            ' to TBL_SPREAD makes Fill and Update resolve to the typed table's columns instead of
            ' generic names.
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "TBL_SPREAD"
            ' Each result column is mapped to a dataset column of the same name. A column renamed
            ' in the query or in the table needs its mapping updated here, or it no longer lines
            ' up with its typed column.
            tableMapping.ColumnMappings.Add("IDSPREAD", "IDSPREAD")
            tableMapping.ColumnMappings.Add("NOM", "NOM")
            tableMapping.ColumnMappings.Add("NEW", "NEW")
            tableMapping.ColumnMappings.Add("NOMTABLE", "NOMTABLE")
            tableMapping.ColumnMappings.Add("NOMVUE", "NOMVUE")
            tableMapping.ColumnMappings.Add("FIXE", "FIXE")
            tableMapping.ColumnMappings.Add("READONLY", "READONLY")
            tableMapping.ColumnMappings.Add("ISPROC", "ISPROC")
            tableMapping.ColumnMappings.Add("ISOBJET", "ISOBJET")
            ' Adding the mapping before any Fill matters: the adapter resolves names through
            ' TableMappings during both reading and saving.
            Me._adapter.TableMappings.Add(tableMapping)
            ' The delete command removes a row only if its key and all eight other columns still
            ' hold the values originally read, which is optimistic concurrency. When
            ' Adapter.Update sees 0 rows affected, it raises a concurrency exception by default.
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand
            Me._adapter.DeleteCommand.Connection = Me.Connection
            ' Each nullable column uses a pair of tests, because in SQL a comparison with NULL is
            ' never true. For example, NOM read as NULL sends @IsNull_NOM = 1 and matches through
            ' [NOM] IS NULL. NOM read as 'A' sends @IsNull_NOM = 0 and matches only through [NOM]
            ' = 'A'.
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [SPREAD] WHERE (([IDSPREAD] = @Original_IDSPREAD) AND ((@IsNull_NOM "& _
                "= 1 AND [NOM] IS NULL) OR ([NOM] = @Original_NOM)) AND ((@IsNull_NEW = 1 AND [NE"& _
                "W] IS NULL) OR ([NEW] = @Original_NEW)) AND ((@IsNull_NOMVUE = 1 AND [NOMVUE] IS"& _
                " NULL) OR ([NOMVUE] = @Original_NOMVUE)) AND ((@IsNull_NOMTABLE = 1 AND [NOMTABL"& _
                "E] IS NULL) OR ([NOMTABLE] = @Original_NOMTABLE)) AND ((@IsNull_FIXE = 1 AND [FIX"& _
                "E] IS NULL) OR ([FIXE] = @Original_FIXE)) AND ((@IsNull_READONLY = 1 AND [READON"& _
                "LY] IS NULL) OR ([READONLY] = @Original_READONLY)) AND ((@IsNull_ISPROC = 1 AND ["& _
                "ISPROC] IS NULL) OR ([ISPROC] = @Original_ISPROC)) AND ((@IsNull_ISOBJET = 1 AND"& _
                " [ISOBJET] IS NULL) OR ([ISOBJET] = @Original_ISOBJET)))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            ' Parameters are added in the same order that Delete later fills by index: 0 is the
            ' key, then an IsNull/Original pair per column in the order NOM, NEW, NOMVUE,
            ' NOMTABLE, FIXE, READONLY, ISPROC, ISOBJET (indexes 1 to 16). Reordering them here
            ' shifts every index used in Delete.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IDSPREAD", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IDSPREAD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' The True argument is SourceColumnNullMapping. During Adapter.Update, ADO.NET sets
            ' this parameter itself to 1 when the row's original NOM is null and to 0 otherwise.
            ' The direct Delete method sets it explicitly instead.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NOM", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOM", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            ' Original row version: the value as it was when the row was loaded or last accepted,
            ' not the edited one. That is what the WHERE clause must compare against.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NOM", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOM", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NEW", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NEW", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NEW", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NEW", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NOMVUE", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMVUE", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NOMVUE", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMVUE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NOMTABLE", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMTABLE", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NOMTABLE", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMTABLE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_FIXE", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FIXE", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FIXE", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FIXE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_READONLY", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "READONLY", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_READONLY", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "READONLY", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_ISPROC", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISPROC", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ISPROC", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISPROC", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_ISOBJET", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISOBJET", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ISOBJET", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISOBJET", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' The insert writes the key supplied by the caller, so IDSPREAD must be provided
            ' rather than generated by the database. A duplicate key fails in the database.
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand
            Me._adapter.InsertCommand.Connection = Me.Connection
            ' The trailing SELECT returns the stored row. When Adapter.Update runs the command,
            ' that result refreshes the DataRow with the values the database holds. When Insert
            ' runs it with ExecuteNonQuery, the result is not read and only the rows affected are
            ' returned.
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [SPREAD] ([IDSPREAD], [NOM], [NEW], [NOMVUE], [NOMTABLE], [FIXE], [RE"& _
                "ADONLY], [ISPROC], [ISOBJET]) VALUES (@IDSPREAD, @NOM, @NEW, @NOMVUE, @NOMTABLE,"& _
                " @FIXE, @READONLY, @ISPROC, @ISOBJET);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT IDSPREAD, NOM, NEW, "& _
                "NOMVUE, NOMTABLE, FIXE, READONLY, ISPROC, ISOBJET FROM SPREAD WHERE (IDSPREAD = "& _
                "@IDSPREAD)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            ' Current row version: the edited value, the one to be written. The index order 0 to 8
            ' here matches the order Insert fills.
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDSPREAD", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IDSPREAD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NOM", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOM", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NEW", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NEW", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NOMVUE", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMVUE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NOMTABLE", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMTABLE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FIXE", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FIXE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@READONLY", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "READONLY", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ISPROC", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISPROC", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ISOBJET", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISOBJET", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            ' The update command writes all nine columns, IDSPREAD included, so a key can be
            ' changed in the data table and saved. The WHERE still finds the row by its original
            ' key and values.
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand
            Me._adapter.UpdateCommand.Connection = Me.Connection
            ' The WHERE has the same shape as the delete command, so an update also affects 0 rows
            ' when any column changed in the database after the row was read. The trailing SELECT
            ' re-reads the row by its new key.
            Me._adapter.UpdateCommand.CommandText = "UPDATE [SPREAD] SET [IDSPREAD] = @IDSPREAD, [NOM] = @NOM, [NEW] = @NEW, [NOMVUE] "& _
                "= @NOMVUE, [NOMTABLE] = @NOMTABLE, [FIXE] = @FIXE, [READONLY] = @READONLY, [ISPR"& _
                "OC] = @ISPROC, [ISOBJET] = @ISOBJET WHERE (([IDSPREAD] = @Original_IDSPREAD) AND "& _
                "((@IsNull_NOM = 1 AND [NOM] IS NULL) OR ([NOM] = @Original_NOM)) AND ((@IsNull_N"& _
                "EW = 1 AND [NEW] IS NULL) OR ([NEW] = @Original_NEW)) AND ((@IsNull_NOMVUE = 1 AN"& _
                "D [NOMVUE] IS NULL) OR ([NOMVUE] = @Original_NOMVUE)) AND ((@IsNull_NOMTABLE = 1 "& _
                "AND [NOMTABLE] IS NULL) OR ([NOMTABLE] = @Original_NOMTABLE)) AND ((@IsNull_FIXE "& _
                "= 1 AND [FIXE] IS NULL) OR ([FIXE] = @Original_FIXE)) AND ((@IsNull_READONLY = 1 "& _
                "AND [READONLY] IS NULL) OR ([READONLY] = @Original_READONLY)) AND ((@IsNull_ISPRO"& _
                "C = 1 AND [ISPROC] IS NULL) OR ([ISPROC] = @Original_ISPROC)) AND ((@IsNull_ISOB"& _
                "JET = 1 AND [ISOBJET] IS NULL) OR ([ISOBJET] = @Original_ISOBJET)));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT IDSPREA"& _
                "D, NOM, NEW, NOMVUE, NOMTABLE, FIXE, READONLY, ISPROC, ISOBJET FROM SPREAD WHERE "& _
                "(IDSPREAD = @IDSPREAD)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            ' Indexes 0 to 8 carry the new values in column order. Indexes 9 to 25 carry the
            ' original key and then the IsNull/Original pairs. The direct Update method depends on
            ' exactly this layout.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDSPREAD", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IDSPREAD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NOM", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOM", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NEW", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NEW", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NOMVUE", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMVUE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NOMTABLE", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMTABLE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FIXE", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FIXE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@READONLY", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "READONLY", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ISPROC", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISPROC", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ISOBJET", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISOBJET", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            ' The original key comes from the Original row version, so the WHERE finds the row
            ' even when IDSPREAD itself was edited.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IDSPREAD", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IDSPREAD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' As with the delete command, the adapter fills this 0/1 flag itself from the original
            ' NOM when it saves a DataRow.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NOM", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOM", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NOM", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOM", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NEW", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NEW", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NEW", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NEW", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NOMVUE", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMVUE", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NOMVUE", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMVUE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NOMTABLE", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMTABLE", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NOMTABLE", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMTABLE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_FIXE", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FIXE", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FIXE", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FIXE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_READONLY", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "READONLY", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_READONLY", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "READONLY", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_ISPROC", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISPROC", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ISPROC", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISPROC", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_ISOBJET", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISOBJET", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ISOBJET", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ISOBJET", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection
            ' The connection string is read from application settings at creation time only; a
            ' later change to the setting does not affect a connection already created here.
            Me._connection.ConnectionString = My.MySettings.Default.GALVENO_PRODConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitCommandCollection()
            ' A one-element array, so CommandCollection(0) is the only query. The Connection
            ' setter walks the whole array, so any added query is kept on the same connection.
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(0).Connection = Me.Connection
            ' Only rows with NEW = 1 are returned, so Fill and GetData never load rows where NEW
            ' is 0 or NULL. Rows outside that filter can still be changed by key through Insert,
            ' Update or Delete.
            Me._commandCollection(0).CommandText = "SELECT IDSPREAD, NOM, NEW, NOMVUE, NOMTABLE, FIXE, READONLY, ISPROC, ISOBJET FROM"& _
                " SPREAD WHERE (NEW = 1)"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DTS_SpreadColonnes.TBL_SPREADDataTable) As Integer
            ' The select command is assigned on every call rather than once, so the adapter always
            ' uses CommandCollection(0) with whatever connection it currently has.
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            ' With ClearBeforeFill False, rows already in the table are kept and the fetched rows
            ' are loaded into the same table alongside them.
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            ' The adapter opens the connection if it is closed and closes it again afterward, so
            ' no explicit Open is needed. The result is the number of rows loaded, which can be 0
            ' when no row has NEW = 1.
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As DTS_SpreadColonnes.TBL_SPREADDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            ' A fresh table is created on every call, so ClearBeforeFill is irrelevant here and
            ' each caller owns the returned table. The row count from Fill is discarded.
            Dim dataTable As DTS_SpreadColonnes.TBL_SPREADDataTable = New DTS_SpreadColonnes.TBL_SPREADDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As DTS_SpreadColonnes.TBL_SPREADDataTable) As Integer
            ' The adapter inspects each row's state: Added rows go through InsertCommand, Modified
            ' rows through UpdateCommand and Deleted rows through DeleteCommand. Unchanged rows
            ' are skipped. The return is the number of rows saved.
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As DTS_SpreadColonnes) As Integer
            ' The dataset's TBL_SPREAD table is named explicitly, so only that table is saved even
            ' if the dataset holds others.
            Return Me.Adapter.Update(dataSet, "TBL_SPREAD")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            ' A single row is wrapped in a one-element array and goes through the same path as the
            ' row-array overload.
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            ' Rows are saved in array order, with each command chosen from that row's state. A
            ' concurrency failure on any row raises an exception unless the adapter is set to
            ' continue on error.
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_IDSPREAD As Integer, ByVal Original_NOM As String, ByVal Original_NEW As Global.System.Nullable(Of Boolean), ByVal Original_NOMVUE As String, ByVal Original_NOMTABLE As String, ByVal Original_FIXE As Global.System.Nullable(Of Boolean), ByVal Original_READONLY As Global.System.Nullable(Of Boolean), ByVal Original_ISPROC As Global.System.Nullable(Of Boolean), ByVal Original_ISOBJET As Boolean) As Integer
            ' Parameters are set by position, following the order they were added in InitAdapter.
            ' Example: Delete(5, Nothing, True, ...) sets index 0 to 5, index 1 to 1 with index 2
            ' DBNull (NOM must be NULL), and index 3 to 0 with index 4 True (NEW must be 1).
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_IDSPREAD,Integer)
            ' A Nothing string means the original column value was NULL, so the IsNull flag is set
            ' to 1 and the compared value to DBNull. An empty string is not Nothing, so it is
            ' matched as an empty value.
            If (Original_NOM Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_NOM,String)
            End If
            ' For nullable Booleans the flags are reversed compared with strings: HasValue means a
            ' real original value, so the IsNull flag is 0.
            If (Original_NEW.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_NEW.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (Original_NOMVUE Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_NOMVUE,String)
            End If
            If (Original_NOMTABLE Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_NOMTABLE,String)
            End If
            If (Original_FIXE.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_FIXE.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(10).Value = Global.System.DBNull.Value
            End If
            If (Original_READONLY.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_READONLY.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(12).Value = Global.System.DBNull.Value
            End If
            If (Original_ISPROC.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_ISPROC.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            ' Original_ISOBJET is a plain Boolean and cannot be absent, so the IsNull flag is
            ' always 0. Only rows with a non-null ISOBJET equal to the given value can match.
            Me.Adapter.DeleteCommand.Parameters(15).Value = CType(0,Object)
            Me.Adapter.DeleteCommand.Parameters(16).Value = CType(Original_ISOBJET,Boolean)
            ' The prior state is captured so the Finally block can restore it. A caller that
            ' opened the connection beforehand, for example to share a transaction scope, keeps it
            ' open.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            ' The bitwise test checks the Open flag in the state value. Any state without that
            ' flag leads to Open being called here.
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            ' The result is the number of rows removed: 0 when the key is missing or any original
            ' value no longer matches, 1 for a single matching row.
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                ' The connection is closed only when it was Closed before the call, so a
                ' connection this method opened never stays open, even when ExecuteNonQuery
                ' throws.
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal IDSPREAD As Integer, ByVal NOM As String, ByVal _NEW As Global.System.Nullable(Of Boolean), ByVal NOMVUE As String, ByVal NOMTABLE As String, ByVal FIXE As Global.System.Nullable(Of Boolean), ByVal _READONLY As Global.System.Nullable(Of Boolean), ByVal ISPROC As Global.System.Nullable(Of Boolean), ByVal ISOBJET As Boolean) As Integer
            ' Indexes 0 to 8 follow the INSERT column order NOM, NEW, NOMVUE, NOMTABLE, FIXE,
            ' READONLY, ISPROC, ISOBJET after the key. Nothing strings and empty nullables are
            ' sent as DBNull, so the column is stored as NULL.
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(IDSPREAD,Integer)
            If (NOM Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(NOM,String)
            End If
            If (_NEW.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(_NEW.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (NOMVUE Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(NOMVUE,String)
            End If
            If (NOMTABLE Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(NOMTABLE,String)
            End If
            If (FIXE.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(FIXE.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            If (_READONLY.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(_READONLY.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            End If
            If (ISPROC.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(ISPROC.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            ' ISOBJET is a plain Boolean, so this method can never insert a NULL ISOBJET.
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(ISOBJET,Boolean)
            ' Same open-if-needed, close-only-if-opened handling as in Delete.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                ' Returns 1 when the row is inserted. The trailing SELECT's rows are not counted
                ' and are never read here.
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal IDSPREAD As Integer, ByVal NOM As String, ByVal _NEW As Global.System.Nullable(Of Boolean), ByVal NOMVUE As String, ByVal NOMTABLE As String, ByVal FIXE As Global.System.Nullable(Of Boolean), ByVal _READONLY As Global.System.Nullable(Of Boolean), ByVal ISPROC As Global.System.Nullable(Of Boolean), ByVal ISOBJET As Boolean, ByVal Original_IDSPREAD As Integer, ByVal Original_NOM As String, ByVal Original_NEW As Global.System.Nullable(Of Boolean), ByVal Original_NOMVUE As String, ByVal Original_NOMTABLE As String, ByVal Original_FIXE As Global.System.Nullable(Of Boolean), ByVal Original_READONLY As Global.System.Nullable(Of Boolean), ByVal Original_ISPROC As Global.System.Nullable(Of Boolean), ByVal Original_ISOBJET As Boolean) As Integer
            ' New values fill indexes 0 to 8 with the same Nothing-to-DBNull rule as Insert. The
            ' original values then fill indexes 9 to 25 with the IsNull flag logic used in Delete.
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(IDSPREAD,Integer)
            If (NOM Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(NOM,String)
            End If
            If (_NEW.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(_NEW.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (NOMVUE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(NOMVUE,String)
            End If
            If (NOMTABLE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(NOMTABLE,String)
            End If
            If (FIXE.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(FIXE.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            If (_READONLY.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(_READONLY.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            End If
            If (ISPROC.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(ISPROC.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(ISOBJET,Boolean)
            ' The original key locates the row. IDSPREAD at index 0 may differ from it, which
            ' moves the row to a new key.
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Original_IDSPREAD,Integer)
            ' For example, Original_NOM = Nothing sets index 10 to 1 and index 11 to DBNull, so
            ' the update applies only if NOM is still NULL in the database.
            If (Original_NOM Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_NOM,String)
            End If
            If (Original_NEW.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_NEW.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (Original_NOMVUE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(15).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_NOMVUE,String)
            End If
            If (Original_NOMTABLE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_NOMTABLE,String)
            End If
            If (Original_FIXE.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(Original_FIXE.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            End If
            If (Original_READONLY.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(Original_READONLY.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
            If (Original_ISPROC.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(Original_ISPROC.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(23).Value = Global.System.DBNull.Value
            End If
            ' As in Delete, the non-nullable Original_ISOBJET forces its IsNull flag to 0.
            Me.Adapter.UpdateCommand.Parameters(24).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(25).Value = CType(Original_ISOBJET,Boolean)
            ' Connection handling matches Delete and Insert: the connection is opened only if
            ' needed and restored to Closed only if it started that way.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                ' Returns 0 when no row matches the original values, meaning the row was changed
                ' or removed since it was read. No exception is raised on this direct path.
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal NOM As String, ByVal _NEW As Global.System.Nullable(Of Boolean), ByVal NOMVUE As String, ByVal NOMTABLE As String, ByVal FIXE As Global.System.Nullable(Of Boolean), ByVal _READONLY As Global.System.Nullable(Of Boolean), ByVal ISPROC As Global.System.Nullable(Of Boolean), ByVal ISOBJET As Boolean, ByVal Original_IDSPREAD As Integer, ByVal Original_NOM As String, ByVal Original_NEW As Global.System.Nullable(Of Boolean), ByVal Original_NOMVUE As String, ByVal Original_NOMTABLE As String, ByVal Original_FIXE As Global.System.Nullable(Of Boolean), ByVal Original_READONLY As Global.System.Nullable(Of Boolean), ByVal Original_ISPROC As Global.System.Nullable(Of Boolean), ByVal Original_ISOBJET As Boolean) As Integer
            ' This overload has no new-key parameter. It passes Original_IDSPREAD as both the new
            ' and the original key, so the row keeps its key while the other eight columns are
            ' updated under the same concurrency checks.
            Return Me.Update(Original_IDSPREAD, NOM, _NEW, NOMVUE, NOMTABLE, FIXE, _READONLY, ISPROC, ISOBJET, Original_IDSPREAD, Original_NOM, Original_NEW, Original_NOMVUE, Original_NOMTABLE, Original_FIXE, Original_READONLY, Original_ISPROC, Original_ISOBJET)
        End Function
    End Class
    
End Namespace
