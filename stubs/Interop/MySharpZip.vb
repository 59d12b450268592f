' Stand-in for the MySharpZip library (CZip.UnZipFile), handing the work to System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace MySharpZip

    Public Class CZip

        Public Sub New()
        End Sub

        ' Extracts every entry of zipPath under destDir (created if missing), overwriting existing files.
        ' Entry names written with Windows backslashes (AESKEY\genKey.bat) become real subfolders.
        ' Returns "Success", or the error text on failure.
        Public Function UnZipFile(zipPath As String, destDir As String) As String
            Try
                Dim root As String = Path.GetFullPath(destDir)
                Directory.CreateDirectory(root)
                Using archive As ZipArchive = ZipFile.OpenRead(zipPath)
                    For Each entry As ZipArchiveEntry In archive.Entries
                        Dim name As String = entry.FullName.Replace("\"c, "/"c).Replace("/"c, Path.DirectorySeparatorChar)
                        Dim target As String = Path.GetFullPath(Path.Combine(root, name))
                        If name.EndsWith(Path.DirectorySeparatorChar) Then
                            Directory.CreateDirectory(target)
                        Else
                            Directory.CreateDirectory(Path.GetDirectoryName(target))
                            entry.ExtractToFile(target, True)
                        End If
                    Next
                End Using
                Return "Success"
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

    End Class

End Namespace
