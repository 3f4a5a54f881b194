''' <summary>
''' Holds one certification as the TBL_CERTIF_LGNE rows of a dts_certif dataset, plus a flag telling
''' whether the rows came from a grid other than the loader's own. isModified reports pending row
''' changes, and empty reports a missing or rowless dataset. Copy clones the rows and the flag,
''' while CopyType keeps only each row's ID and IDCERTIF. TypeEquals compares two certifications by
''' their IDCERTIF values alone.
''' </summary>
<Serializable()> Public Class CCert
    ''' <summary>
    ''' Un certif, pour le moment est un jeu de ligne
    ''' </summary>
    ''' <remarks></remarks>
    Private m_dts As dts_certif
    ''' <summary>
    ''' True when the rows were loaded through another grid's table; Copy and CopyType carry it
    ''' over.
    ''' </summary>
    Private m_isFromOtherTable As Boolean = False

#Region "constructeur"

    Public Sub New()
        m_dts = New dts_certif()
    End Sub

    Public Sub New(ByVal dts As dts_certif, Optional ByVal isFromLgne As Boolean = False)
        m_dts = dts
        m_isFromOtherTable = isFromLgne
    End Sub
#End Region

#Region "DTS get/set"
    Public ReadOnly Property DTS() As dts_certif
        Get
            Return m_dts
        End Get
    End Property
    Friend Property DataSet() As dts_certif
        Get
            Return m_dts
        End Get
        Set(ByVal value As dts_certif)
            m_dts = value
        End Set
    End Property
#End Region

    Public Function isModified() As Boolean
        ' GetChanges returns Nothing when no row was added, changed or deleted since the last
        ' AcceptChanges.
        Return Not m_dts.GetChanges Is Nothing
    End Function

#Region "Certif from other table"
    Public Property isFromOtherTable() As Boolean
        Get
            Return m_isFromOtherTable
        End Get
        Set(ByVal Value As Boolean)
            m_isFromOtherTable = Value
        End Set
    End Property

#End Region

    Public Function Copy() As CCert
        Dim c As CCert = New CCert()
        c.isFromOtherTable = isFromOtherTable
        If DataSet IsNot Nothing Then
            c.DataSet = DataSet.Copy
        End If
        Return c
    End Function

    Public Function CopyType() As CCert
        Dim c As CCert = New CCert()
        c.isFromOtherTable = isFromOtherTable
        If DataSet IsNot Nothing Then
            c.DataSet = DataSet.Copy
        End If
        ' Column names are read from the source table but applied to the copy, which shares its
        ' schema; a row (ID 5, IDCERTIF 3, others filled) keeps 5 and 3 and gets DBNull everywhere
        ' else.
        For Each lgne As dts_certif.TBL_CERTIF_LGNERow In c.DataSet.TBL_CERTIF_LGNE.Rows()
            For i As Integer = 0 To DataSet.TBL_CERTIF_LGNE.Columns.Count - 1
                If c.DataSet.TBL_CERTIF_LGNE.Columns(i).ColumnName.ToUpper() = "ID" Then
                ElseIf c.DataSet.TBL_CERTIF_LGNE.Columns(i).ColumnName.ToUpper() = "IDCERTIF" Then
                Else
                    lgne(c.DataSet.TBL_CERTIF_LGNE.Columns(i).ColumnName) = DBNull.Value
                End If
            Next
        Next
        Return c
    End Function

    ''' <summary>
    ''' Pour vérifier si le type est le même
    ''' </summary>
    ''' <param name="cert"></param>
    ''' <returns></returns>
    Public Function TypeEquals(ByVal cert As CCert) As Boolean
        If cert Is Nothing Then Return False
        If cert.DTS Is Nothing Then
            If DTS Is Nothing Then
                Return True
            Else
                Return False
            End If
        End If
        If DTS Is Nothing Then Return False
        ' Row counts must be equal, then each IDCERTIF here must occur in cert: {3,5} matches
        ' {5,3} but not {3,9}; rows are not paired one to one, so {3,3} also matches {3,7}.
        If cert.DTS.TBL_CERTIF_LGNE.Rows.Count <> DTS.TBL_CERTIF_LGNE.Rows.Count Then Return False
        For Each row As dts_certif.TBL_CERTIF_LGNERow In DTS.TBL_CERTIF_LGNE.Rows()
            If cert.DTS.TBL_CERTIF_LGNE.Select("IDCERTIF = " & row.IDCERTIF).Length <= 0 Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Two Nothing values count as equal and a single Nothing does not; otherwise the instance
    ''' comparison decides.
    ''' </summary>
    Public Shared Function TypeEquals(ByVal c1 As CCert, ByVal c2 As CCert) As Boolean
        If c1 Is Nothing AndAlso c2 Is Nothing Then Return True
        If c1 Is Nothing OrElse c2 Is Nothing Then Return False
        Return c1.TypeEquals(c2)
    End Function

    Public Function empty() As Boolean
        If DTS Is Nothing Then Return True
        If DTS.TBL_CERTIF_LGNE.Rows.Count = 0 Then Return True
        Return False
    End Function
End Class
