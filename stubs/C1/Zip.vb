' Stand-in for the C1 zip library (C1.C1Zip): the program only imports the namespace; C1ZipFile hands
' the work on to System.IO.Compression.

Namespace C1.C1Zip
    Public Class C1ZipFile
        Private mPath As String

        Public Sub Create(ByVal qPath As String)
            Using IO.Compression.ZipFile.Open(qPath, IO.Compression.ZipArchiveMode.Create)
            End Using
            mPath = qPath
        End Sub

        Public Sub Open(ByVal qPath As String)
            Using IO.Compression.ZipFile.OpenRead(qPath)
            End Using
            mPath = qPath
        End Sub

        ''' <summary>Adds a file under its own name.</summary>
        Public Sub Add(ByVal qFile As String)
            Using oZip = IO.Compression.ZipFile.Open(mPath, IO.Compression.ZipArchiveMode.Update)
                IO.Compression.ZipFileExtensions.CreateEntryFromFile(oZip, qFile, IO.Path.GetFileName(qFile))
            End Using
        End Sub

        Public Sub ExtractAll(ByVal qFolder As String)
            IO.Compression.ZipFile.ExtractToDirectory(mPath, qFolder)
        End Sub

        Public Sub Close()
            mPath = Nothing
        End Sub
    End Class
End Namespace
