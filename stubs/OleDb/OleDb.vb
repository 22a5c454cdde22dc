' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0, Windows only; Mono's
' System.Data.OleDb is not implemented). Compiled into mapapp, so these classes take the place of
' System.Data.OleDb's without a change to any call. The SQL goes to SQLite through
' Mono.Data.Sqlite: the connection string's Data Source names a SQLite file kept under its .mdb
' name, read through the same DRIVE_C mapping as the map files.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Connection As SqliteConnection

        ''' <summary>
        ''' Like Jet, fails on a database file that does not exist instead of creating one.
        ''' </summary>
        Public Sub Open()
            Dim file As String = MapWinGIS.DriveC.LocalPath(Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value)
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Could not find file '" & file & "'.", file)
            Connection = New SqliteConnection("Data Source=" & file)
            Connection.Open()
        End Sub

        Public Sub Close()
            If Connection IsNot Nothing Then Connection.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend Values As New List(Of Object)

        ''' <summary>
        ''' As in OLE DB the name is not used: values bind to the ? markers in the order added.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand
        Private m_Connection As OleDbConnection

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand With {.CommandText = selectCommandText}
            m_Connection = selectConnection
        End Sub

        ''' <summary>
        ''' Runs the command and fills the table with what it returns. Jet's SELECT TOP n runs as
        ''' LIMIT n.
        ''' </summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim sql As String = SelectCommand.CommandText
            Dim top As Match = Regex.Match(sql, "^\s*select\s+top\s+(\d+)\s", RegexOptions.IgnoreCase)
            If top.Success Then sql = "Select " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
            Using cmd As New SqliteCommand(sql, m_Connection.Connection), adapter As New SqliteDataAdapter(cmd)
                For Each value As Object In SelectCommand.Parameters.Values
                    cmd.Parameters.Add(New SqliteParameter With {.Value = value})
                Next
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
