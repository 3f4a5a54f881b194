' Saves and loads Params through its registry methods, and reports as 1 or 0 whether a database
' connection opens and closes; TestBD catches every exception from CDBAccess and returns 0.
Imports System.Data.SqlClient
Imports AMS_DBTools


Public Class RSConfigBD
    Inherits RSSPM

    Sub saveParams(ByVal params As Params)
        params.WriteInRegistry()
    End Sub

    Function getParams() As Params
        Dim params As New Params
        params.ReadFromRegistry()
        Return params
    End Function

    Function TestWS() As Integer
        Return 1
    End Function

    Function TestBD() As Integer
        Dim dbAccess As CDBAccess
        Try

            dbAccess = New CDBAccess
            dbAccess.openBase()
            dbAccess.closeBase()
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function

End Class
