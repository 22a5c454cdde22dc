Imports System.IO
Imports System.Reflection

' One window at a time, and the tests one after another: they share DRIVE_C and the screen.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the window the way the program does, on a copy of data/ that DRIVE_C points at, and
''' drives it as a user would: raising a control's own events, answering the dialogs it opens.
''' </summary>
Friend Module Window

    Public DriveC As String

    Public Function Open() As map_app.main
        Dim source As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(source, "data", "tornado"))
            source = Path.GetDirectoryName(source.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        DriveC = Path.Combine(Path.GetTempPath(), "twister-" & Guid.NewGuid().ToString("N"))
        CopyFolder(Path.Combine(source, "data"), DriveC)
        Environment.SetEnvironmentVariable("DRIVE_C", DriveC)
        Dim frm As New map_app.main
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Sub CopyFolder(ByVal source As String, ByVal target As String)
        Directory.CreateDirectory(target)
        For Each f As String In Directory.GetFiles(source)
            File.Copy(f, Path.Combine(target, Path.GetFileName(f)))
        Next
        For Each d As String In Directory.GetDirectories(source)
            CopyFolder(d, Path.Combine(target, Path.GetFileName(d)))
        Next
    End Sub

    ''' <summary>
    ''' Raises an event of a control the way the control itself does, through its On... method.
    ''' </summary>
    Public Sub Raise(ByVal target As Object, ByVal onMethod As String, Optional ByVal e As EventArgs = Nothing)
        target.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {If(e Is Nothing, GetType(EventArgs), e.GetType())}, Nothing).Invoke(target, New Object() {If(e, EventArgs.Empty)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The map as it is painted now.
    ''' </summary>
    Public Function MapPicture(ByVal frm As map_app.main) As Bitmap
        Dim bmp As New Bitmap(frm.AxMap1.Width, frm.AxMap1.Height)
        frm.AxMap1.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        Return bmp
    End Function

End Module
