Imports PeldeRex
Imports DRADEREX_DBTools
Imports System.Data.SqlClient

''' <summary>
'''Objet pour renvoyer la liste des résultats au du remote wrapper
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class CListResult


    Public datasetBinary As CDatasetBinarySerializer
    Public isNBLinesOK As Boolean
    Public nbLines As Integer

    Shared Function GetListResult(da As CDataSetAdapter, dts As Data.DataSet) As CListResult
        Dim result As New CListResult
        result.nbLines = da.NBLines
        result.isNBLinesOK = da.IsNbLinesOK
        If da.IsNbLinesOK Then
            result.datasetBinary = New CDatasetBinarySerializer(dts)
        End If
        Return result
    End Function


End Class
