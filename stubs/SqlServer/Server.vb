' Stand-in for SQL Server: listens on 127.0.0.1, one thread a connection, and hands the SQL to
' SQLite (Mono.Data.Sqlite), in memory, the tables in an attached database named dbo so that
' dbo.t, [dbo].[t] and t all resolve. Only what SQLite lacks is rewritten.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class Server

    Private ReadOnly listener As TcpListener

    Private ReadOnly database As SqliteConnection

    Public Sub New(ByVal port As Integer)
        Me.listener = New TcpListener(IPAddress.Loopback, port)
        Me.database = New SqliteConnection("Data Source=:memory:")
        Me.database.Open()
        Me.RunScript("ATTACH DATABASE ':memory:' AS dbo; PRAGMA foreign_keys = ON;")
    End Sub

    Public Sub Start()
        Me.listener.Start()
        Dim accepting As New Threading.Thread(AddressOf Me.Accept) With {.IsBackground = True}
        accepting.Start()
    End Sub

    Public Sub [Stop]()
        Me.listener.Stop()
    End Sub

    ''' <summary>Runs a T-SQL script; an error in it throws.</summary>
    Public Sub RunScript(ByVal script As String)
        Dim failed As StatementResult = Me.Execute(script, New Dictionary(Of String, Object)).FirstOrDefault(Function(r) r.ErrorMessage IsNot Nothing)
        If failed IsNot Nothing Then
            Throw New InvalidOperationException(failed.ErrorMessage)
        End If
    End Sub

    Private Sub Accept()
        Try
            Do
                Dim session As New TdsSession(Me, Me.listener.AcceptTcpClient())
                Dim serving As New Threading.Thread(AddressOf session.Run) With {.IsBackground = True}
                serving.Start()
            Loop
        Catch ex As SocketException
            ' The listener was stopped.
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ''' <summary>
    ''' Runs the statements of a batch in turn, with the parameters by name, and gives each one's
    ''' result; the first that fails ends the batch with its error.
    ''' </summary>
    Friend Function Execute(ByVal sql As String, ByVal parameters As Dictionary(Of String, Object)) As List(Of StatementResult)
        sql = Regex.Replace(sql, "SCOPE_IDENTITY\s*\(\s*\)", "last_insert_rowid()", RegexOptions.IgnoreCase)
        ' AUTOINCREMENT, as IDENTITY, never gives an ID again once its row is deleted.
        sql = Regex.Replace(sql, "\bint\s+IDENTITY\s*\(\s*1\s*,\s*1\s*\)([^,]*\bPRIMARY\s+KEY)", "INTEGER$1 AUTOINCREMENT", RegexOptions.IgnoreCase)
        Dim results As New List(Of StatementResult)
        SyncLock Me.database
            For Each statement As String In SplitStatements(sql)
                Dim result As New StatementResult With {.Command = CommandOf(statement)}
                results.Add(result)
                Try
                    Using command As New SqliteCommand(statement, Me.database)
                        For Each parameter As KeyValuePair(Of String, Object) In parameters
                            command.Parameters.Add(New SqliteParameter(parameter.Key, parameter.Value))
                        Next
                        Using reader As SqliteDataReader = command.ExecuteReader()
                            If reader.FieldCount > 0 Then
                                result.Names = Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetName(i)).ToArray()
                                result.Types = Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetDataTypeName(i)).ToArray()
                                Do While reader.Read()
                                    Dim values(reader.FieldCount - 1) As Object
                                    reader.GetValues(values)
                                    result.Rows.Add(values)
                                Loop
                            End If
                            result.RowsAffected = If(result.Command = StatementResult.SelectCommand, result.Rows.Count, reader.RecordsAffected)
                        End Using
                    End Using
                Catch ex As SqliteException
                    result.ErrorMessage = ex.Message
                    Exit For
                End Try
            Next
        End SyncLock
        Return results
    End Function

    ''' <summary>The TDS current-command code of a statement: SELECT, INSERT, DELETE, UPDATE or none.</summary>
    Private Shared Function CommandOf(ByVal statement As String) As UShort
        Select Case statement.TrimStart().Split({" "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab}, 2)(0).ToUpperInvariant()
            Case "SELECT"
                Return StatementResult.SelectCommand
            Case "INSERT"
                Return &HC3US
            Case "DELETE"
                Return &HC4US
            Case "UPDATE"
                Return &HC5US
            Case Else
                Return 0US
        End Select
    End Function

    ''' <summary>The statements of a batch, split at semicolons outside quotes, brackets and comments; comments dropped.</summary>
    Private Shared Function SplitStatements(ByVal sql As String) As List(Of String)
        Dim statements As New List(Of String)
        Dim current As New StringBuilder()
        Dim i As Integer = 0
        Do While i < sql.Length
            Dim c As Char = sql(i)
            If c = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                Do While i < sql.Length AndAlso sql(i) <> ControlChars.Lf
                    i += 1
                Loop
                Continue Do
            End If
            If c = ";"c Then
                statements.Add(current.ToString())
                current.Clear()
            Else
                current.Append(c)
                Dim closing As Char = If(c = "'"c, "'"c, If(c = """"c, """"c, If(c = "["c, "]"c, ControlChars.NullChar)))
                If closing <> ControlChars.NullChar Then
                    Dim closeAt As Integer = sql.IndexOf(closing, i + 1)
                    If closeAt < 0 Then closeAt = sql.Length - 1
                    current.Append(sql, i + 1, closeAt - i)
                    i = closeAt
                End If
            End If
            i += 1
        Loop
        statements.Add(current.ToString())
        Return statements.Where(Function(s) s.Trim() <> "").ToList()
    End Function

End Class

''' <summary>What one statement gave: its rows, if it returns any, and the rows it affected, or its error.</summary>
Friend Class StatementResult
    Friend Const SelectCommand As UShort = &HC1US
    Friend Command As UShort
    Friend Names As String()
    Friend Types As String()
    Friend ReadOnly Rows As New List(Of Object())
    Friend RowsAffected As Integer
    Friend ErrorMessage As String
End Class
