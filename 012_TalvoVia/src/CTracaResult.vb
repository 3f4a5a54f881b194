' Holds the traceability results for one line as two typed DataSets, one for origins and one for
' usages. Each is filled from a grid definition whose id the subclass supplies. A caller sets the
' connection with setDBAccess and then calls load, which fills the origin DataSet and then the
' usage DataSet. The two subclasses differ only in their DataSet type and their two spread ids.
Imports AMS_DBTools
Imports PeldeRex
<Serializable()> _
Public MustInherit Class CTracaResult(Of typeDTS As {DataSet, New})
    Implements ITracaResult

    Private m_idligne As Integer
    Private m_dtsOrigin As typeDTS
    Private m_dtsUsage As typeDTS
    <NonSerialized()> _
    Private m_dbaccess As CDBAccess

    Public MustOverride ReadOnly Property IDSpreadOrigine() As Integer Implements ITracaResult.IDSpreadOrigine
    Public MustOverride ReadOnly Property IDSpreadUsage() As Integer Implements ITracaResult.IDSpreadUsage

    Protected Sub New(ByVal idligne As Integer)
        m_idligne = idligne
    End Sub

    Friend Sub setDBAccess(ByVal dba As CDBAccess)
        m_dbaccess = dba
    End Sub

    Friend Sub load()
        Me.loadOrigin()
        Me.loadUsage()
    End Sub

    Private Sub loadOrigin()
        ' The adapter reads the grid by spread id, using the shared grid descriptor and no
        ' filtering. It passes the line id as text and loads the rows into the first table of a
        ' new typed DataSet.
        Dim adapter As New CDataSetAdapter(Me.IDSpreadOrigine, Me.m_dbaccess, _
                                                       CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.aucun)
        Me.m_dtsOrigin = New typeDTS
        adapter.load(Me.m_dtsOrigin.Tables(0), CStr(Me.m_idligne), "")

    End Sub

    Private Sub loadUsage()
        Dim adapter As New CDataSetAdapter(Me.IDSpreadUsage, Me.m_dbaccess, _
                                               CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.aucun)
        Me.m_dtsUsage = New typeDTS
        adapter.load(Me.m_dtsUsage.Tables(0), CStr(Me.m_idligne), "")

    End Sub

    Public ReadOnly Property IsUsage() As Boolean Implements ITracaResult.IsUsage
        Get
            ' True once loadUsage has run, even if it loaded no rows: it reports that the DataSet
            ' exists, not that it has content.
            Return Not Me.m_dtsUsage Is Nothing
        End Get
    End Property

    Public ReadOnly Property IsOrigin() As Boolean Implements ITracaResult.IsOrigin
        Get
            Return Not Me.m_dtsOrigin Is Nothing
        End Get
    End Property

    Public ReadOnly Property DtsOrigin() As DataSet Implements ITracaResult.DtsOrigin
        Get
            Return Me.m_dtsOrigin
        End Get
    End Property

    Public ReadOnly Property DtsUsage() As DataSet Implements ITracaResult.DtsUsage
        Get
            Return Me.m_dtsUsage
        End Get
    End Property

End Class

<Serializable()> _
Public Class CTracaResult_RF
    Inherits CTracaResult(Of DTS_TRACEABILITY_RF)

    Friend Sub New(ByVal idLgne As Integer)
        MyBase.New(idLgne)
    End Sub

    Public Overrides ReadOnly Property IDSpreadOrigine() As Integer
        Get
            Return 2086  ' RF origin
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpreadUsage() As Integer
        Get
            Return 2087 ' RF Usage
        End Get
    End Property

End Class

<Serializable()> _
Public Class CTracaResult_DN
    Inherits CTracaResult(Of DTS_TRACEABILITY_DN)

    Friend Sub New(ByVal idLgns As Integer)
        MyBase.New(idLgns)
    End Sub

    Public Overrides ReadOnly Property IDSpreadOrigine() As Integer
        Get
            Return 2088  ' DN origin
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpreadUsage() As Integer
        Get
            Return 2089 ' DN Usage
        End Get
    End Property

End Class
