''' <summary>
''' Picture file manager for CFileInfos_SPM entries, rooted at the registry picture path.
''' </summary>
Public Class CFileManager_SPM
    Inherits TelteRel.CFileManager(Of CFileInfos_SPM)

    Sub New()
        MyBase.New((New AMS_DBTools.Params).GetPicturePathFromRegistry)
    End Sub

End Class
