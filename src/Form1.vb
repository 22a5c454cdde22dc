Option Strict Off
Option Explicit On 


Imports System.Data.OleDb
Imports MapWinGIS
Imports VB = Microsoft.VisualBasic
Imports System
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim CustomUserQ As String = ""
        ' Both year boxes are required. The other four fields may be left empty and then get the
        ' broad defaults below.
        If txtCustomYearStart.Text <> "" And txtCustomYearEnd.Text <> "" Then

            Dim parsedValue As Double
            For Each numericText As String In New String() {txtCustomYearStart.Text, txtCustomYearEnd.Text, txtCustomRemarks.Text, txtCustomDPI.Text, txtCustomDPIMax.Text, txtcustomEventType.Text}
                ' Every non-empty field must parse as a number with the invariant culture, so a
                ' decimal point is accepted and a decimal comma rejected whatever the user's
                ' locale. The text as typed, not parsedValue, is what goes into the query.
                If numericText <> "" AndAlso Not Double.TryParse(numericText, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, parsedValue) Then
                    MsgBox("Please enter numeric values only")
                    Exit Sub
                End If
            Next

            CustomUserQ = "Select * FROM Tornado WHERE YEAR >= " & txtCustomYearStart.Text & " AND YEAR <= " & txtCustomYearEnd.Text
            If txtCustomRemarks.Text = "" Then
                ' An empty Remarks box limits Remarks to 5 or less, not to any value.
                CustomUserQ = CustomUserQ & " AND Remarks <= 5 "
            Else
                CustomUserQ = CustomUserQ & " AND Remarks =" & txtCustomRemarks.Text
            End If
            If txtCustomDPI.Text = "" Then
                CustomUserQ = CustomUserQ & " AND DPI >= 0 "
            Else
                ' Both DPI limits are inclusive, so 2 and 4 keep DPI 2, 3 and 4. An empty upper box
                ' leaves DPI without an upper limit.
                CustomUserQ = CustomUserQ & " AND DPI >= " & txtCustomDPI.Text
                If txtCustomDPIMax.Text <> "" Then CustomUserQ = CustomUserQ & " AND DPI <= " & txtCustomDPIMax.Text
            End If
            If txtcustomEventType.Text = "" Then
                ' An empty event type matches every TORTYPE of 0 or more.
                CustomUserQ = CustomUserQ & " AND TORTYPE >= 0"
            Else
                CustomUserQ = CustomUserQ & " AND TORTYPE = " & txtcustomEventType.Text
            End If
            ' The built query is kept only when the checkbox is ticked. Otherwise it is discarded,
            ' yet the panel still closes.
            If chkUseCustomQ.Checked = True Then
                UserQ.CustomUserQ1 = CustomUserQ
            End If
            grpCustomQ.Visible = False
        Else
            MsgBox("Please specify a start and end date for the query")
        End If

    End Sub
    Private Sub txtcustomEventType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcustomEventType.TextChanged
        ' Codes 2 and 3, and anything that is not one of the listed codes, fall through to the
        ' unrecognized text.
        If txtcustomEventType.Text = "1" Then
            lblTypeDesc.Text = "Tornado"
        ElseIf txtcustomEventType.Text = "4" Then
            lblTypeDesc.Text = "Waterspout moving ashore"
        ElseIf txtcustomEventType.Text = "5" Then
            lblTypeDesc.Text = "Tornado moving over large body of water"
        ElseIf txtcustomEventType.Text = "6" Then
            lblTypeDesc.Text = "Hail greater than 3/4 inch in diameter"
        ElseIf txtcustomEventType.Text = "7" Then
            lblTypeDesc.Text = "Winds greater than 50 kts or damaging wind "
        Else
            lblTypeDesc.Text = "Type not recognized or specified"
        End If
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Cancelling also drops any custom query stored earlier, not just what is in the panel.
        UserQ.CustomUserQ1 = ""
        grpCustomQ.Visible = False
    End Sub

    Private Sub CustomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomToolStripMenuItem.Click
        grpCustomQ.Visible = True
    End Sub

    Private Sub lstTornadoType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTornadoType.SelectedIndexChanged
        ' List positions 1 to 5 map to the event codes 1, 4, 5, 6 and 7, the same codes the label
        ' text recognizes. Position 0 and no selection (-1) both give 0.
        Select Case lstTornadoType.SelectedIndex
            Case 1
                UserQ.torType = 1
            Case 2
                UserQ.torType = 4
            Case 3
                UserQ.torType = 5
            Case 4
                UserQ.torType = 6
            Case 5
                UserQ.torType = 7
            Case Else
                UserQ.torType = 0
        End Select
    End Sub

End Class

Namespace My

    Partial Friend NotInheritable Class MySettings

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
        End Sub

    End Class

End Namespace

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Created on first access and reused for every later lookup.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("map_app.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Nothing here means lookups use the current thread's UI culture.
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace
Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared addedHandler As Boolean

        ''' <summary>
        ''' Synchronized wraps the instance so setting reads and writes from different threads are
        ''' serialized.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            ' Settings are written at shutdown only when the application is set to save on exit.
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                ' Checked again inside the lock so the shutdown handler is attached only once,
                ' even when several threads read Default together.
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As My.MySettings
            Get
                Return My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
