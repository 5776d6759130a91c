' Stand-in for My.Computer.FileSystem, compiled into the programs off Windows only. Mono's
' FileSystemProxy.DeleteFile(file, showUI, recycle) deletes a directory of that name instead, and
' so throws DirectoryNotFoundException for a file (seen here); this forwards the members the
' programs call to Microsoft.VisualBasic.FileIO.FileSystem, whose DeleteFile works.
Imports Microsoft.VisualBasic.FileIO

Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As FileSystemStandIn
            Get
                Return New FileSystemStandIn()
            End Get
        End Property
    End Class

    Friend Class FileSystemStandIn
        Public Sub CopyFile(sourceFileName As String, destinationFileName As String, overwrite As Boolean)
            Global.Microsoft.VisualBasic.FileIO.FileSystem.CopyFile(sourceFileName, destinationFileName, overwrite)
        End Sub

        Public Sub DeleteFile(file As String, showUI As UIOption, recycle As RecycleOption)
            Global.Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub

        Public Function DirectoryExists(directory As String) As Boolean
            Return Global.Microsoft.VisualBasic.FileIO.FileSystem.DirectoryExists(directory)
        End Function

        Public Function FileExists(file As String) As Boolean
            Return Global.Microsoft.VisualBasic.FileIO.FileSystem.FileExists(file)
        End Function

        Public Function GetName(path As String) As String
            Return Global.Microsoft.VisualBasic.FileIO.FileSystem.GetName(path)
        End Function

        Public Function GetParentPath(path As String) As String
            Return Global.Microsoft.VisualBasic.FileIO.FileSystem.GetParentPath(path)
        End Function

        Public Function OpenTextFileReader(file As String) As IO.StreamReader
            Return Global.Microsoft.VisualBasic.FileIO.FileSystem.OpenTextFileReader(file)
        End Function
    End Class
End Namespace
