<Serializable()> Public Class VersionInfo

    Public Const VERSIONSERVEUR As String = "2.6.1.4" ' Doit la version du dossier
    Public Const VSERIONMINIMUM As String = "2.6.1.0"
    ''' <summary>
    ''' Because it is Shared, it is not serialized with instances and keeps the default Date until
    ''' assigned.
    ''' </summary>
    Public Shared DATEEXPIRATION As Date


End Class
