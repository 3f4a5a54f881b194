' Lists, saves and deletes files kept in subfolders of one root directory, tracking each file's
' pending change in a status. CFileManager builds one T per file it finds, reading its name and
' size through GetInfos, which marks it Unchanged. Objects created in code start as Added, and
' setToDelete marks one Deleted. updateFilesInfos then saves Added entries and deletes Deleted
' ones. Status is reset only by acceptChanges, which nothing here calls.
Imports System.IO

<Serializable()> _
    Public Class CFileInfos

        Public Enum eStatus
            Unchanged
            Added
            Deleted
        End Enum

        Protected m_name As String
        Private m_length As Long

        ''' <summary>
        ''' New objects default to Added so that a sync writes them; GetInfos overrides this with
        ''' Unchanged for files read from disk.
        ''' </summary>
        Private m_status As eStatus = eStatus.Added

        Public Sub New()

        End Sub

        Protected m_data As Object

        Public Sub New(ByVal name As String, ByVal data As Object)
            m_name = name
            m_data = data
        End Sub

        Public Property Data() As Object
            Get
                Return m_data
            End Get
            Set(ByVal value As Object)
                m_data = value
            End Set
        End Property

        Public ReadOnly Property Status() As eStatus
            Get
                Return m_status
            End Get
        End Property

        Public Sub acceptChanges()
            m_status = eStatus.Unchanged
        End Sub

        Public Sub setToDelete()
            m_status = eStatus.Deleted
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_name
            End Get
        End Property
        Public Property Length() As Long
            Get
                Return m_length
            End Get
            Set(ByVal value As Long)
                m_length = value
            End Set
        End Property

        Public ReadOnly Property LengthKb() As String
            Get
                ' Math.Round rounds halves to even, so 1536 bytes (1.5) gives "2 Ko" and 2560
                ' bytes (2.5) also gives "2 Ko"; N0 adds group separators.
                Return Math.Round(m_length / 1024, 0).ToString("N0") & " Ko"
            End Get
        End Property

        Public Function Delete(ByVal folder As String) As Boolean

            Try
                ' The folder is joined without a separator, so it must already end in one, as
                ' updateFilesInfos supplies; any exception becomes False.
                My.Computer.FileSystem.DeleteFile(folder & Me.getRealFileName)
                Return True
            Catch ex As Exception
                Return False
            End Try

        End Function

        Public Overridable Function Save(ByVal folder As String) As Boolean
            ' The StreamWriter overwrites any existing file with the text of m_data, and
            ' exceptions propagate to the caller, unlike in Delete.
            Dim file As New IO.StreamWriter(folder & "\" & Me.getRealFileName)
            file.Write(m_data)
            file.Close()
            Return True
        End Function

        ''' <summary>
        ''' Save and Delete both build their paths from this, so an override changes the on-disk
        ''' name for both while Name stays the same.
        ''' </summary>
        Public Overridable Function getRealFileName() As String
            Return m_name
        End Function

        Public Overridable Function GetInfos(ByVal FullFilePath As String) As Boolean
            Dim fi As FileInfo = My.Computer.FileSystem.GetFileInfo(FullFilePath)
            m_name = fi.Name
            m_length = fi.Length
            m_status = eStatus.Unchanged
            Return True
        End Function

    End Class

    Public Class CFileManager(Of T As {CFileInfos, New})
        Private m_root As String
        Private m_file As Microsoft.VisualBasic.MyServices.FileSystemProxy

        Public Sub New(ByVal root As String)
            m_file = My.Computer.FileSystem
            m_root = root
        End Sub

        Public Function getFolder(ByVal file As String) As String
            ' "C:\data" and "C:\data\" both give "C:\data\x" for "x", so the root may be given
            ' with or without a trailing slash.
            If m_root.EndsWith("\") Then
                Return m_root & file
            Else
                Return m_root & "\" & file
            End If
        End Function

        Public Sub createFolder(ByVal folderName As String)
            m_file.CreateDirectory(Me.getFolder(folderName))

        End Sub

        Public Sub deleteFolder(ByVal folderName As String)
            m_file.DeleteDirectory(Me.getFolder(folderName), FileIO.DeleteDirectoryOption.DeleteAllContents)
        End Sub

        Public Sub renameFolder(ByVal folderName As String, ByVal newFolderName As String)
            ' RenameDirectory takes only the new name, not a path, so the folder stays under the
            ' root.
            m_file.RenameDirectory(Me.getFolder(folderName), newFolderName)
        End Sub
        Public Function getFilesInfos(ByVal folderName As String) As IList(Of T)
            Dim list As New List(Of T)


            ' A missing folder yields an empty list instead of an exception.
            If m_file.DirectoryExists(Me.getFolder(folderName)) = False Then
                Return list
            End If

            For Each f As String In m_file.GetFiles(Me.getFolder(folderName))
                Dim infos As New T()
                ' The base GetInfos always returns True; an override returning False leaves that
                ' file out of the list.
                If infos.GetInfos(f) Then
                    list.Add(infos)
                End If
            Next

            Return list
        End Function

        Public Sub updateFilesInfos(ByVal infos As IList(Of T), ByVal folder As String)
            For Each f As T In infos
                Me.updateFilesInfos(f, folder)
            Next
        End Sub

        Public Function updateFilesInfos(ByVal infos As T, ByVal folder As String) As Boolean
            ' The folder is created even when the entry is only to be deleted.
            If m_file.DirectoryExists(Me.getFolder(folder)) = False Then
                m_file.CreateDirectory(Me.getFolder(folder))
            End If

            Dim res As Boolean
            ' Unchanged entries match no case, so res stays False; status is not reset afterwards,
            ' so a second call saves Added entries again.
            Select Case infos.Status
                Case CFileInfos.eStatus.Added
                    res = infos.Save(Me.getFolder(folder) & "\")
                Case CFileInfos.eStatus.Deleted
                    res = infos.Delete(Me.getFolder(folder) & "\")
            End Select

            Return res
        End Function

    End Class
