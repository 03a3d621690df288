' Stand-in for SQL Server Compact (System.Data.SqlServerCe), which can't be had here: the members
' that Main_Module calls, handing the work to SQLite through Mono.Data.Sqlite, with the T-SQL that
' the program sends turned into SQLite's own.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlServerCe

    Public Class SqlCeConnection
        Friend ReadOnly Inner As SqliteConnection

        ''' <summary>
        ''' Opens the file that Data Source names; its backslashes are Windows separators.
        ''' </summary>
        Public Sub New(connectionString As String)
            Dim file As String = Regex.Match(connectionString, "Data Source\s*=\s*'?([^';]*)'?", RegexOptions.IgnoreCase).Groups(1).Value
            Inner = New SqliteConnection("Data Source=" & file.Replace("\", "/"))
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class SqlCeCommand
        Friend ReadOnly Inner As SqliteCommand

        Public Sub New(commandText As String, connection As SqlCeConnection)
            Inner = New SqliteCommand(ToSqlite(commandText), connection.Inner)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        ''' <summary>
        ''' Rewrites TOP n, N'..', GETDATE(), DATEADD(d, n, x), NEWID() and
        ''' CONVERT(DateTime, '..', 120) outside string literals, which are set aside first.
        ''' </summary>
        Friend Shared Function ToSqlite(sql As String) As String
            Dim literals As New List(Of String)
            sql = Regex.Replace(sql, "'(?:[^']|'')*'", Function(m)
                                                            literals.Add(m.Value)
                                                            Return ChrW(1) & (literals.Count - 1) & ChrW(1)
                                                        End Function)
            Dim limit As String = Nothing
            sql = Regex.Replace(sql, "\bTOP\s*\(?\s*(\d+)\s*\)?", Function(m)
                                                                      limit = m.Groups(1).Value
                                                                      Return ""
                                                                  End Function, RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bN(\x01\d+\x01)", "$1")
            sql = Regex.Replace(sql, "\bCONVERT\s*\(\s*DateTime\s*,\s*(\x01\d+\x01)\s*,\s*120\s*\)", "$1", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bDATEADD\s*\(\s*(?:d|dd|day)\s*,\s*([^,]+?)\s*,\s*(\w+(?:\s*\(\s*\))?)\s*\)", "datetime($2, ($1) || ' days')", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bGETDATE\s*\(\s*\)", "datetime('now', 'localtime')", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bNEWID\s*\(\s*\)", "random()", RegexOptions.IgnoreCase)
            If limit IsNot Nothing Then sql = sql.TrimEnd().TrimEnd(";"c) & " LIMIT " & limit
            Return Regex.Replace(sql, "\x01(\d+)\x01", Function(m) literals(CInt(m.Groups(1).Value)))
        End Function
    End Class

    Public Class SqlCeDataAdapter
        Private ReadOnly Inner As SqliteDataAdapter

        Public Sub New(selectCommand As SqlCeCommand)
            Inner = New SqliteDataAdapter(selectCommand.Inner)
        End Sub

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Return Inner.Fill(dataSet, srcTable)
        End Function
    End Class

End Namespace
