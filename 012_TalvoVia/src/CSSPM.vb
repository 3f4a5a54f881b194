' Abstract RSSPM subclass whose only added behavior is keeping remoted instances alive
' indefinitely.
Imports System.Data.SqlClient
Imports system.IO
Imports system.Xml
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Math

Imports TCR_SharedResources


Public MustInherit Class CSSPM
    Inherits RSSPM

    ''' <summary>
    ''' Returning Nothing means no lease, so remoting never expires this object.
    ''' </summary>
    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function


#Region "Functions required for AMS toolset"

#End Region


End Class
