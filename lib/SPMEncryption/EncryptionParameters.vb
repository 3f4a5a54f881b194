' The maker's SPMEncryption library, written from its one caller (TalvoVia.ServiceStarter.Start):
' only the level that a process is granted. It grants nothing by itself: a process starts with no
' level until its start code sets one.

''' <summary>
''' Encoding levels that a process can be granted.
''' </summary>
Public Enum eEncodingLevel
    SPM_Server_Level = 1
End Enum

''' <summary>
''' Encoding parameters of the running process.
''' </summary>
Public NotInheritable Class EncryptionParameters

    Private Shared m_encodingLevelGranted As eEncodingLevel

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Level granted to this process; 0 (none) until the start code sets it.
    ''' </summary>
    Public Shared Property EncodingLevelGranted() As eEncodingLevel
        Get
            Return m_encodingLevelGranted
        End Get
        Set(ByVal value As eEncodingLevel)
            m_encodingLevelGranted = value
        End Set
    End Property

End Class
