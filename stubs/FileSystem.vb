' Stand-in for the object that My.Computer.FileSystem hands out. Under Mono its DeleteFile(file,
' UIOption, RecycleOption) calls DeleteDirectory and throws DirectoryNotFoundException for a file.
' It holds only the members Form1 calls, each handing on to Microsoft.VisualBasic.FileIO.FileSystem.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem() As FileSystemStandIn
            Get
                Return New FileSystemStandIn
            End Get
        End Property
    End Class

    Friend Class FileSystemStandIn
        Public Function ReadAllText(ByVal file As String, ByVal encoding As System.Text.Encoding) As String
            Return Microsoft.VisualBasic.FileIO.FileSystem.ReadAllText(file, encoding)
        End Function

        Public Sub WriteAllText(ByVal file As String, ByVal text As String, ByVal append As Boolean, ByVal encoding As System.Text.Encoding)
            Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(file, text, append, encoding)
        End Sub

        Public Function FileExists(ByVal file As String) As Boolean
            Return Microsoft.VisualBasic.FileIO.FileSystem.FileExists(file)
        End Function

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As Microsoft.VisualBasic.FileIO.UIOption, ByVal recycle As Microsoft.VisualBasic.FileIO.RecycleOption)
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub

        Public Sub RenameFile(ByVal file As String, ByVal newName As String)
            Microsoft.VisualBasic.FileIO.FileSystem.RenameFile(file, newName)
        End Sub
    End Class
End Namespace
