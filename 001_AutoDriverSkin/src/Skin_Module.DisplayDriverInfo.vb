' Returns the name of a folder above a file path: one level up, or UpperPath levels up in the
' second overload.
Partial Module Skin_Module
    Public Function DisplayDriverInfo(DriverPath As String)
        DriverPath = My.Computer.FileSystem.GetParentPath(DriverPath)
        DriverPath = My.Computer.FileSystem.GetName(DriverPath)
        Return DriverPath
    End Function
    Public Function DisplayDriverInfo(DriverPath As String, UpperPath As Integer)
        ' If UpperPath is zero or less, the loop is skipped and the path's own last segment is
        ' returned; C:\a\b\c.sys with 2 returns a.
        For i = 1 To UpperPath
            DriverPath = My.Computer.FileSystem.GetParentPath(DriverPath)
        Next
        DriverPath = My.Computer.FileSystem.GetName(DriverPath)
        Return DriverPath
    End Function
End Module
