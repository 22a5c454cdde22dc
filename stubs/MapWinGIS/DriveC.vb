' Stand-in helper, shared by the MapWinGIS and Jet stand-ins: the files name Windows paths with a
' drive letter (C:\tornado\...). Such a path is read from the folder that the environment variable
' DRIVE_C names, or from the current folder when it is unset, with \ as the folder separator.
Namespace MapWinGIS

    Public NotInheritable Class DriveC

        Public Shared Function LocalPath(ByVal WindowsPath As String) As String
            If WindowsPath Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(WindowsPath, "^[Cc]:\\") Then Return WindowsPath
            Dim root As String = Environment.GetEnvironmentVariable("DRIVE_C")
            If String.IsNullOrEmpty(root) Then root = Environment.CurrentDirectory
            Return IO.Path.Combine(root, WindowsPath.Substring(3).Replace("\"c, IO.Path.DirectorySeparatorChar))
        End Function

    End Class

End Namespace
