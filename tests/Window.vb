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
        ' One fixed folder, made afresh for each window: Mono's file dialogs open in the folder
        ' they were last used in.
        DriveC = Path.Combine(Path.GetTempPath(), "twister-history-tests")
        If Directory.Exists(DriveC) Then Directory.Delete(DriveC, True)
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
    ''' Runs action; each modal window it opens is answered by the next of answers, and each
    ''' message box is read and closed. Gives the texts of the message boxes.
    ''' </summary>
    Public Function Modal(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim texts As New List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim answerOf As New Dictionary(Of Form, Action(Of Form))
        Dim watch As New Timer With {.Interval = 50}
        ' A window is answered again on each tick until it has closed.
        AddHandler watch.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal AndAlso f.Visible Then
                                           If Not answerOf.ContainsKey(f) Then
                                               If f.GetType().Name = "MessageBoxForm" Then
                                                   texts.Add(CStr(Field(f, "msgbox_text")))
                                                   answerOf(f) = Sub(box) box.Close()
                                               Else
                                                   answerOf(f) = pending.Dequeue()
                                               End If
                                           End If
                                           answerOf(f)(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        watch.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            watch.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>
    ''' Types the file name into a file dialog and presses its Open or Save button.
    ''' </summary>
    Public Function ChooseFile(ByVal fileName As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialog As Object = Field(f, "owner")
                   CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = fileName
                   CType(Field(dialog, "openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Picks the colour in a colour dialog and presses OK.
    ''' </summary>
    Public Function ChooseColor(ByVal picked As Color) As Action(Of Form)
        Return Sub(f)
                   Dim dialog As ColorDialog = CType(Field(f, "owner"), ColorDialog)
                   dialog.Color = picked
                   CType(Field(dialog, "okButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' A private field of Mono's dialogs, looked up through the base types.
    ''' </summary>
    Private Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim t As Type = target.GetType()
        Do Until t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    ''' <summary>
    ''' Types the years into the From and To boxes and presses "1. Retrieve Data".
    ''' </summary>
    Public Sub Retrieve(ByVal frm As map_app.main, ByVal fromYear As Integer, ByVal toYear As Integer)
        frm.txtStartYear.Text = CStr(fromYear)
        frm.txtEndYear.Text = CStr(toYear)
        frm.btnGetFile.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Presses the mouse on the map at one map position and lets it go at another.
    ''' </summary>
    Public Sub Drag(ByVal frm As map_app.main, ByVal fromX As Double, ByVal fromY As Double, ByVal toX As Double, ByVal toY As Double)
        Dim x1, y1, x2, y2 As Double
        frm.AxMap1.ProjToPixel(fromX, fromY, x1, y1)
        frm.AxMap1.ProjToPixel(toX, toY, x2, y2)
        Raise(frm.AxMap1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, CInt(x1), CInt(y1), 0))
        Raise(frm.AxMap1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, CInt(x2), CInt(y2), 0))
        Raise(frm.AxMap1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, CInt(x2), CInt(y2), 0))
    End Sub

    ''' <summary>
    ''' Imports tests/data/storms.csv through File, "Import data"; gives the messages shown.
    ''' </summary>
    Public Function Import(ByVal frm As map_app.main) As List(Of String)
        Dim csv As String = Path.Combine(DriveC, "storms.csv")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "storms.csv"), csv)
        Return Modal(Sub() frm.ImportDataToolStripMenuItem.PerformClick(), ChooseFile(csv))
    End Function

    ''' <summary>
    ''' Whether the map shows the colour (red, green, blue) within 15 pixels of a map position.
    ''' </summary>
    Public Function ShowsNear(ByVal frm As map_app.main, ByVal x As Double, ByVal y As Double, ByVal r As Integer, ByVal g As Integer, ByVal b As Integer) As Boolean
        Dim px, py As Double
        frm.AxMap1.ProjToPixel(x, y, px, py)
        Using bmp As Bitmap = MapPicture(frm)
            For i As Integer = Math.Max(0, CInt(px) - 15) To Math.Min(bmp.Width - 1, CInt(px) + 15)
                For j As Integer = Math.Max(0, CInt(py) - 15) To Math.Min(bmp.Height - 1, CInt(py) + 15)
                    If bmp.GetPixel(i, j).ToArgb() = Color.FromArgb(r, g, b).ToArgb() Then Return True
                Next
            Next
        End Using
        Return False
    End Function

    ''' <summary>
    ''' The centre of the map's view.
    ''' </summary>
    Public Function Centre(ByVal frm As map_app.main) As PointF
        Dim ext As MapWinGIS.Extents = frm.AxMap1.Extents
        Return New PointF(CSng((ext.xMin + ext.xMax) / 2), CSng((ext.yMin + ext.yMax) / 2))
    End Function

    ''' <summary>
    ''' The map as it is painted now.
    ''' </summary>
    Public Function MapPicture(ByVal frm As map_app.main) As Bitmap
        Dim bmp As New Bitmap(frm.AxMap1.Width, frm.AxMap1.Height)
        frm.AxMap1.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        Return bmp
    End Function

End Module
