''' <summary>
''' Collects certifications in a dictionary keyed by an integer line id. addCertif adds only new
''' keys and new instances, while replaceCertif overwrites whatever the key held. certifConcat
''' merges every stored dataset into one CCert, and TypeEquals compares two groups by certification
''' types while ignoring the keys.
''' </summary>
<Serializable()> Public Class CCertGroupe
    ''' <summary>
    ''' Contient une collection de certif, avec en clé l'id de la ligne.
    ''' Pour un vendor, la clé est -1
    ''' </summary>
    ''' <remarks></remarks>
    Private m_dic As Dictionary(Of Integer, CCert)

    Public Sub New()
        m_dic = New Dictionary(Of Integer, CCert)
    End Sub

    Public Function certif(ByVal idLgne As Integer) As CCert
        If m_dic.ContainsKey(idLgne) Then
            Return m_dic(idLgne)
        End If
        Return Nothing
    End Function

    Public Sub replaceCertif(ByVal id As Integer, ByVal certif As CCert)
        If Not m_dic.ContainsKey(id) Then
            m_dic.Add(id, certif)
        End If
        m_dic(id) = certif
    End Sub

    Public Sub addCertif(ByVal idLgne As Integer, ByVal certif As CCert)
        If m_dic.ContainsKey(idLgne) Then Return
        ' CCert does not override Equals, so this skips only the very same instance already stored
        ' under another key.
        If m_dic.ContainsValue(certif) Then Return
        m_dic.Add(idLgne, certif)
    End Sub

    Public Sub addCertifVendor(ByVal certif As CCert)
        addCertif(-1, certif)
    End Sub

    ''' <summary>
    ''' Returns the live dictionary, so changes made through it bypass the duplicate checks of
    ''' addCertif.
    ''' </summary>
    Public ReadOnly Property Dic() As Dictionary(Of Integer, CCert)
        Get
            Return m_dic
        End Get
    End Property

    Public Function certifConcat() As CCert
        ' An empty group, or one whose datasets hold no line rows, yields a new empty CCert;
        ' Nothing entries and entries without a dataset are skipped by the merge.
        If m_dic.Count <= 0 Then Return New CCert(New dts_certif, False)
        Dim ds As New dts_certif
        For Each c As CCert In m_dic.Values
            If c Is Nothing Then Continue For
            If c.DTS Is Nothing Then Continue For
            ds.Merge(c.DTS)
        Next
        If ds.TBL_CERTIF_LGNE.Rows.Count = 0 Then Return New CCert(New dts_certif, False)
        Return New CCert(ds, False)
    End Function

    Public Shared Function TypeEquals(ByVal a As CCertGroupe, ByVal b As CCertGroupe) As Boolean
        If a Is Nothing AndAlso b Is Nothing Then Return True
        If a Is Nothing AndAlso Not b Is Nothing Then Return False
        If Not a Is Nothing AndAlso b Is Nothing Then Return False
        ' Each certification of a needs some type-equal one in b, with no one-to-one pairing: a
        ' holding types {3} and {3} matches b holding {3} and {9}.
        If a.Dic.Count <> b.Dic.Count Then Return False
        For Each c1 As KeyValuePair(Of Integer, CCert) In a.Dic
            'Cherche si on trouve le type
            Dim trouve As Boolean = False
            For Each c2 As KeyValuePair(Of Integer, CCert) In b.Dic
                If CCert.TypeEquals(c1.Value, c2.Value) = True Then
                    trouve = True
                    Exit For
                End If
            Next
            'Si on ne trouve pas -> Faux
            If trouve = False Then Return False
        Next
        Return True
    End Function
End Class
