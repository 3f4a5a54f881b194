Imports System.IO

''' <summary>
''' Carries a DataSet (schema and rows, with their row states) across a remoting call or into a
''' file: built from the DataSet on one side, read into a (typed) DataSet on the other.
''' </summary>
<Serializable()> _
Public Class CDatasetBinarySerializer

    Private m_schema As String
    Private m_donnees As String

    Public Sub New(ByVal ds As DataSet)
        m_schema = ds.GetXmlSchema()
        Using sw As New StringWriter
            ds.WriteXml(sw, XmlWriteMode.DiffGram)
            m_donnees = sw.ToString()
        End Using
    End Sub

    ''' <summary>
    ''' Adds the carried tables, columns and relations to ds (for a plain DataSet, before
    ''' ReadDataIntoDataSet).
    ''' </summary>
    Public Sub ReadSchemaIntoDataSet(ByVal ds As DataSet)
        ds.Merge(litDataSet(False), False, MissingSchemaAction.Add)
    End Sub

    ''' <summary>
    ''' Adds the carried rows to the tables of ds having the same names; tables and columns that
    ''' ds does not have are left out.
    ''' </summary>
    Public Sub ReadDataIntoDataSet(ByVal ds As DataSet)
        ds.Merge(litDataSet(True), False, MissingSchemaAction.Ignore)
    End Sub

    Private Function litDataSet(ByVal avecDonnees As Boolean) As DataSet
        Dim ds As New DataSet
        Using sr As New StringReader(m_schema)
            ds.ReadXmlSchema(sr)
        End Using
        If avecDonnees Then
            Using sr As New StringReader(m_donnees)
                ds.ReadXml(sr, XmlReadMode.DiffGram)
            End Using
        End If
        Return ds
    End Function

End Class
