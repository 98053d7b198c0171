Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports Xunit

Public Class ZipToolTests

    <Fact>
    Public Sub ZipThisFile_PacksTheFolderFiles()
        ' The folder and the zip path get fresh GUID names, so repeated runs do not collide.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "export.txt"), "row 1")
        Dim zipPath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".zip")

        ' The check below expects the entry to be named by the bare file name, without the folder
        ' path.
        Global.BELMETEC.ZipTool.ZipThisFile(folder, zipPath)

        Using zip As New ZipFile(zipPath)
            ' GetEntry returns Nothing when no entry has that name, so NotNull catches a missing
            ' or differently named entry.
            Dim entry As ZipEntry = zip.GetEntry("export.txt")
            Assert.NotNull(entry)
            Using reader As New StreamReader(zip.GetInputStream(entry))
                Assert.Equal("row 1", reader.ReadToEnd())
            End Using
        End Using
    End Sub

End Class
