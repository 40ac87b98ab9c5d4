' Stand-in for the GZip helper library (GZip.GZip.CompressFile, used by the backup on exit): real gzip compression with System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace GZip

    Public Class GZip

        ''' <summary>
        ''' Writes each file gzip-compressed into the folder as "name without extension.zip"
        ''' (DBName.bak becomes DBName.zip, the name the backup on exit clears beforehand), replacing
        ''' a file of that name. The source files are left as they are.
        ''' </summary>
        Public Shared Sub CompressFile(ByVal folder As String, ByVal files() As String)
            For Each source As String In files
                Dim target As String = Path.Combine(folder, Path.GetFileNameWithoutExtension(source) & ".zip")
                Using input As FileStream = File.OpenRead(source),
                      output As FileStream = File.Create(target),
                      zip As New GZipStream(output, CompressionMode.Compress)
                    input.CopyTo(zip)
                End Using
            Next
        End Sub

    End Class

End Namespace
