Imports TelteRel
Imports Xunit

Public Class CFileManagerTests

    <Fact>
    Public Sub Creates_renames_lists_and_deletes_the_files_of_a_folder()
        ' A Guid in "N" format gives each run its own folder under the temp path, and the Finally
        ' block deletes it with everything inside.
        Dim root As String = IO.Path.Combine(IO.Path.GetTempPath(), "TelteRel_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(root)
        Try
            Dim fm As New CFileManager(Of CFileInfos)(root)
            fm.createFolder("doc")
            ' The list form of updateFilesInfos writes both files into the doc subfolder with the
            ' given contents.
            fm.updateFilesInfos(New List(Of CFileInfos) From {
                New CFileInfos("a.txt", "hello"),
                New CFileInfos("b.txt", "world!")}, "doc")

            fm.renameFolder("doc", "doc2")
            ' After the rename, the old folder name lists no files.
            Assert.Empty(fm.getFilesInfos("doc"))

            Dim files As IList(Of CFileInfos) = fm.getFilesInfos("doc2")
            Assert.Equal({"a.txt", "b.txt"}, files.Select(Function(f) f.Name).OrderBy(Function(n) n).ToArray())
            ' 6 is the length of "world!".
            Assert.Equal(6L, files.First(Function(f) f.Name = "b.txt").Length)
            Assert.All(files, Sub(f) Assert.Equal(CFileInfos.eStatus.Unchanged, f.Status))

            Dim a As CFileInfos = files.First(Function(f) f.Name = "a.txt")
            ' A file marked for deletion is removed by the single-file updateFilesInfos, which
            ' returns True, leaving only b.txt to list.
            a.setToDelete()
            Assert.True(fm.updateFilesInfos(a, "doc2"))
            Assert.Equal({"b.txt"}, fm.getFilesInfos("doc2").Select(Function(f) f.Name).ToArray())
        Finally
            IO.Directory.Delete(root, True)
        End Try
    End Sub

End Class
