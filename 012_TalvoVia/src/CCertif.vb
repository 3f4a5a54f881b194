''' <summary>
''' Loads certifications for one kind of document line through a PeldeRex grid adapter. Each
''' subclass passes its grid id to the base constructor, and load then reads the lines for a
''' document id from that grid. loadFromTable also lets a loader read another grid's table, marking
''' the result as coming from another table. CCertifGroupe_REQ gathers one certification per idlgne
''' linked to a customer order line into a CCertGroupe.
''' </summary>
Public MustInherit Class CCertif
    Protected m_dba As AMS_DBTools.CDBAccess
    Protected m_idGrid As IDGridTableCertif

    ''' <summary>
    ''' Grid numbers passed to CDataSetAdapter as the table to load; a loader's own value is kept in
    ''' m_idGrid.
    ''' </summary>
    Public Enum IDGridTableCertif
        RF = 2134
        PO = 2135
        RO = 2137
        EO = 2138
        RFQ = 2139
        PrixCat = 2140
        QTN = 2141
        REQ = 2142
        RRQ = 2143
        EXC = 2144
    End Enum

    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess, ByVal idGrid As CCertif.IDGridTableCertif)
        m_idGrid = idGrid
        m_dba = dba
    End Sub

    ''' <summary>
    ''' Charge la certification sur le type
    ''' </summary>
    ''' <param name="idDoc"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function load(ByVal idDoc As Integer) As CCert
        Return loadFromTable(idDoc, m_idGrid)
    End Function

    ''' <summary>
    ''' Essai de charger une certification depuis une table, si on ne trouve rien,
    ''' on retourne un certif vide
    ''' </summary>
    ''' <param name="idDoc">Id pour filtrer le dataSet</param>
    ''' <param name="fromTable">Id de la grid que l'on charge</param>
    ''' <returns>Un CCertif remplie, on retournera alway une reponse</returns>
    ''' <remarks></remarks>
    Protected Function loadFromTable(ByVal idDoc As Integer, ByVal fromTable As IDGridTableCertif) As CCert
        Dim dba As PeldeRex.CDataSetAdapter = New PeldeRex.CDataSetAdapter(fromTable, m_dba, PeldeRex.CAllGridDescriptor.getInstance(), 0)
        ' Whatever the adapter loads, the returned CCert always holds this new dts_certif, never
        ' Nothing.
        Dim dts As dts_certif = New dts_certif
        dba.load(dts.TBL_CERTIF_LGNE, idDoc, "")
        ' The flag is True only when fromTable differs from this loader's grid: CCertif_lgne,
        ' bound to RF, gets True from loadFromPO and False from load.
        Dim cert As CCert = New CCert(dts, fromTable <> m_idGrid)
        Return cert
    End Function

End Class


Public Class CCertifGroupe_REQ
    Inherits CCertif

    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess)
        MyBase.New(dba, IDGridTableCertif.RF)
    End Sub

    Public Function loadFromLgncmdclient(ByVal idlgncmdclient As Integer) As CCertGroupe
        ' One certification per idlgne row, each read from the RF grid; no rows gives an empty
        ' group, and a repeated idlgne keeps its first certification because addCertif ignores
        ' known keys.
        Dim ds As DataSet = m_dba.executeRequeteSelect("select idlgne from vlgncmdclient_lgne where idlgncmdclient = " & idlgncmdclient, -1)
        Dim certifGroupe As CCertGroupe = New CCertGroupe
        For Each row As DataRow In ds.Tables(0).Rows
            certifGroupe.addCertif(CInt(row("idlgne")), loadFromTable(CInt(row("idlgne")), CCertif.IDGridTableCertif.RF))
        Next
        Return certifGroupe
    End Function
End Class

''' <summary>
''' Bound to the RF grid; loadFromPO, loadFromRO and loadFromEO read the PO, RO and EO grids and so
''' return certifications flagged as coming from another table.
''' </summary>
Public Class CCertif_lgne
    Inherits CCertif_Saveable

    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess)
        MyBase.New(dba, IDGridTableCertif.RF)
    End Sub

    Public Function loadFromPO(ByVal idlgncmdfour As Integer) As CCert
        Return loadFromTable(idlgncmdfour, IDGridTableCertif.PO)
    End Function

    Public Function loadFromRO(ByVal idrep_lgncmdfour As Integer) As CCert
        Return loadFromTable(idrep_lgncmdfour, IDGridTableCertif.RO)
    End Function

    Public Function loadFromEO(ByVal idexc_lgncmdfour As Integer) As CCert
        Return loadFromTable(idexc_lgncmdfour, IDGridTableCertif.EO)
    End Function

End Class

''' <summary>
''' This class and the ones below add no members; each only fixes the grid read by load: RF here,
''' then PO, RO, RRQ, EXC, EO, RFQ and PrixCat.
''' </summary>
Public Class CCertif_lgns
    Inherits CCertif
    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess)
        MyBase.New(dba, IDGridTableCertif.RF)
    End Sub

End Class


Public Class CCertif_lgncmdfour
    Inherits CCertif_Saveable

    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess)
        MyBase.New(dba, IDGridTableCertif.PO)
    End Sub

End Class

Public Class CCertif_rep_lgncmdfour
    Inherits CCertif_Saveable

    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess)
        MyBase.New(dba, IDGridTableCertif.RO)
    End Sub

End Class


Public Class CCertif_rep_lgncmdclient
    Inherits CCertif_Saveable

    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess)
        MyBase.New(dba, IDGridTableCertif.RRQ)
    End Sub

End Class

Public Class CCertif_exc_lgncmdclient
    Inherits CCertif_Saveable

    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess)
        MyBase.New(dba, IDGridTableCertif.EXC)
    End Sub

End Class


Public Class CCertif_exc_lgncmdfour
    Inherits CCertif_Saveable

    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess)
        MyBase.New(dba, IDGridTableCertif.EO)
    End Sub

End Class

Public Class CCertif_lgndevisfour
    Inherits CCertif_Saveable

    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess)
        MyBase.New(dba, IDGridTableCertif.RFQ)
    End Sub

End Class

Public Class CCertif_prixCat
    Inherits CCertif_Saveable

    Public Sub New(ByVal dba As AMS_DBTools.CDBAccess)
        MyBase.New(dba, IDGridTableCertif.PrixCat)
    End Sub

End Class
