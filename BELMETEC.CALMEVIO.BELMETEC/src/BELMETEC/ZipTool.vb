Imports BELMETEC.CALMEVIO.BELMETEC
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Zip.ZipOutputStream
Imports System.IO


Namespace Global.BELMETEC
Public Class ZipTool


    Public Shared Sub ZipThisFile(ByVal DirectoryName As String, ByVal ZipFileName As String)
        Try
            ' The file list is taken before the archive is created, so an archive written into
            ' this same folder is not packed into itself.
            Dim strFile() As String

            ' Step 1: Set the source folder

            strFile = Directory.GetFiles(DirectoryName)

            ' Step 2: Compress the source folder's files
            ' The Using block ensures our ZipStream is disposed
            Using ZipStream As ZipOutputStream = New ZipOutputStream(File.Create(ZipFileName))

                ' Step 3: Set our properties
                ' Zip64 extensions are turned off
                ZipStream.UseZip64 = ICSharpCode.SharpZipLib.Zip.UseZip64.Off
                ' A higher compression level means smaller files, 
                ' but more compression time and CPU usage (range is 0-9)
                ZipStream.SetLevel(9)

                ' Step 4: compress any returned files
                Dim buffer As Byte() = New Byte(4095) {}

                ' Ensure that each file in the source directory is added
                For Each strFileName As String In strFile

                    ' Create the entry for each file, and stamp it
                    ' with the current DateTime
                    Dim ZipEntry As ZipEntry = New ZipEntry(Path.GetFileName(strFileName))
                    ' Stamps the time of zipping, not the source file's modification time.
                    ZipEntry.DateTime = DateTime.Now

                    ' Must come before the writes; it also closes any previous entry.
                    ZipStream.PutNextEntry(ZipEntry)

                    'Now read each file as a stream and write it to the Zip
                    Using fileStream As FileStream = File.OpenRead(strFileName)
                        Dim byteCount As Integer

                        ' The loop writes before testing, so the last pass writes zero bytes, and
                        ' an empty file still gets an entry.
                        Do
                            byteCount = fileStream.Read(buffer, 0, buffer.Length)

                            ' Write to Zip
                            ZipStream.Write(buffer, 0, byteCount)

                        Loop While byteCount > 0
                    End Using
                Next

                ' Complete the compression process
                ZipStream.Finish()
                ' Finish writes the archive's central directory; without it the zip cannot be
                ' read.
                ZipStream.Close()

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub


End Class
End Namespace
