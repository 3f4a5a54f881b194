' Loads a kit and its component lines from the vkit view into public fields that callers read
' directly. The kit can be looked up by its id or by its label. Each constructor stores the key it
' was given and calls the matching getInfos overload. That overload fills in the other key and the
' PNs array from the same result set. The parameterless constructor loads nothing.
Imports AMS_DBTools.CDBAccess
''' <summary>
''' Définit la structure d'un kit : composants (et quantités) sous forme de tableau
''' </summary>
<Serializable()> _
Public Class CInfosStructureKit
    Public idkit As Integer
    Public kit As String
    Public PNs() As SPNKit
    <NonSerialized()> _
    Private dbAccess As New AMS_DBTools.CDBAccess

    ''' <summary>
    ''' One component of the kit, built from one vkit row; UCBC is read from the unitCanBeCombined
    ''' column.
    ''' </summary>
    <Serializable()> _
    Public Structure SPNKit
        Public idRef As Integer
        Public idUOM As Integer
        Public qte As Decimal
        Public libelleUOM As String
        Public libellePN As String
        Public UCBC As Boolean
        Public canBeSplit As Boolean
    End Structure

    Public Sub New()

    End Sub
    Public Sub New( _
    ByVal idKit As Integer)
        Me.idkit = idKit
        getInfos(idKit)
    End Sub

    Public Sub New( _
    ByVal libelleKit As String)
        Me.kit = libelleKit
        getInfos(libelleKit)
    End Sub
    ''' <summary>
    ''' Renseigne la structure du kit
    ''' </summary>
    ''' <param name="idKit">identifiant du kit</param>
    Public Sub getInfos( _
    ByVal idKit As Integer)
        Dim row As DataRow
        dbAccess.openBase()

        Dim dtsKit As DataSet
        ' vkit returns one row per component, each repeating the kit's data, so row 0 supplies
        ' LibelleKIT and every row yields one PNs entry. With no row, Rows(0) raises an exception,
        ' so the kit id must exist.
        dtsKit = dbAccess.executeRequeteSelect("select * from vkit where idkit = " & CStr(idKit) & "", -1)
        dbAccess.closeBase()

        Me.kit = CStr(dtsKit.Tables(0).Rows(0).Item("LibelleKIT"))
        ReDim Me.PNs(dtsKit.Tables(0).Rows.Count - 1)
        Dim c As Integer = 0
        For Each row In dtsKit.Tables(0).Rows

            With row
                Me.PNs(c) = New SPNKit
                Me.PNs(c).idRef = CInt(.Item("idRef"))
                Me.PNs(c).idUOM = CInt(.Item("idUom"))
                Me.PNs(c).qte = CDec(.Item("qte"))
                Me.PNs(c).libelleUOM = CStr(.Item("libelleUOM"))
                Me.PNs(c).libellePN = CStr(.Item("libellePN"))
                Me.PNs(c).UCBC = CBool(.Item("unitCanBeCombined"))
                Me.PNs(c).canBeSplit = CBool(.Item("CanBeSplit"))
                c = c + 1
            End With
        Next

    End Sub

    ''' <summary>
    ''' Renseigne la structure du kit
    ''' </summary>
    ''' <param name="libelleKit">libellé du kit</param>
    Public Sub getInfos( _
    ByVal libelleKit As String)
        Dim row As DataRow

        dbAccess.openBase()

        Dim dtsKit As DataSet
        ' Doubling single quotes keeps the label inside the SQL literal: a label A'B is sent as
        ' 'A''B'.
        dtsKit = dbAccess.executeRequeteSelect("select * from vkit where libellekit = " & "'" & Replace(libelleKit, "'", "''") & "'", -1)
        dbAccess.closeBase()

        Me.idkit = CInt(dtsKit.Tables(0).Rows(0).Item("IDKIT"))
        ReDim Me.PNs(dtsKit.Tables(0).Rows.Count - 1)
        Dim c As Integer = 0
        For Each row In dtsKit.Tables(0).Rows

            With row
                Me.PNs(c) = New SPNKit
                Me.PNs(c).idRef = CInt(.Item("idRef"))
                Me.PNs(c).idUOM = CInt(.Item("idUom"))
                Me.PNs(c).qte = CDec(.Item("qte"))
                Me.PNs(c).libelleUOM = CStr(.Item("libelleUOM"))
                Me.PNs(c).libellePN = CStr(.Item("libellePN"))
                Me.PNs(c).UCBC = CBool(.Item("unitCanBeCombined"))
                Me.PNs(c).canBeSplit = CBool(.Item("CanBeSplit"))
                c = c + 1
            End With
        Next
    End Sub


End Class
