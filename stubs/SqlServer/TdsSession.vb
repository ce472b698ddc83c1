' Stand-in for SQL Server: one client connection, speaking TDS 7.4 as far as SqlClient needs:
' PRELOGIN (no encryption), LOGIN7 (any SQL login), SQL batches and RPC sp_executesql, results
' as COLMETADATA and ROWs by the columns' declared types (int, varchar, money).
Imports System.Net.Sockets

Friend Class TdsSession

    ' Packet types
    Private Const SqlBatchPacket As Byte = &H1
    Private Const RpcPacket As Byte = &H3
    Private Const ReplyPacket As Byte = &H4
    Private Const Login7Packet As Byte = &H10
    Private Const PreLoginPacket As Byte = &H12

    ' Tokens
    Private Const ColMetadataToken As Byte = &H81
    Private Const ErrorToken As Byte = &HAA
    Private Const LoginAckToken As Byte = &HAD
    Private Const RowToken As Byte = &HD1
    Private Const EnvChangeToken As Byte = &HE3
    Private Const DoneToken As Byte = &HFD
    Private Const DoneProcToken As Byte = &HFE
    Private Const DoneInProcToken As Byte = &HFF

    ' DONE status
    Private Const DoneMore As UShort = &H1
    Private Const DoneError As UShort = &H2
    Private Const DoneCount As UShort = &H10

    ' Data types
    Private Const IntNType As Byte = &H26
    Private Const MoneyNType As Byte = &H6E
    Private Const VarCharType As Byte = &HA7
    Private Const NVarCharType As Byte = &HE7

    ''' <summary>SQL_Latin1_General_CP1_CI_AS: LCID 1033, case-insensitive, sort order 52 (code page 1252).</summary>
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private Shared ReadOnly VarCharEncoding As Encoding = Encoding.GetEncoding(1252)

    Private ReadOnly server As Server

    Private ReadOnly client As TcpClient

    Private ReadOnly stream As NetworkStream

    Private packetSize As Integer = 4096

    Friend Sub New(ByVal server As Server, ByVal client As TcpClient)
        Me.server = server
        Me.client = client
        Me.stream = client.GetStream()
    End Sub

    Friend Sub Run()
        Using Me.client
            Try
                Dim message As Byte() = Nothing
                Dim type As Byte
                Do While Me.ReadMessage(type, message)
                    Select Case type
                        Case PreLoginPacket
                            Me.Send(PreLoginReply())
                        Case Login7Packet
                            Me.Send(Me.LoginReply(message))
                        Case SqlBatchPacket
                            Dim reader As BinaryReader = SkipAllHeaders(message)
                            Dim sql As String = Encoding.Unicode.GetString(reader.ReadBytes(message.Length))
                            Me.Send(Me.Results(sql, New Dictionary(Of String, Object), False))
                        Case RpcPacket
                            Me.Send(Me.RpcReply(message))
                    End Select
                Loop
            Catch ex As IOException
                ' The client went away.
            End Try
        End Using
    End Sub

    ''' <summary>Reads one message, packet by packet to the one marked last; False at the end of the stream.</summary>
    Private Function ReadMessage(ByRef type As Byte, ByRef message As Byte()) As Boolean
        Dim body As New MemoryStream()
        Dim header As Byte()
        Do
            header = Me.ReadExactly(8)
            If header Is Nothing Then Return False
            type = header(0)
            Dim data As Byte() = Me.ReadExactly(header(2) * 256 + header(3) - 8)
            If data Is Nothing Then Return False
            body.Write(data, 0, data.Length)
        Loop Until (header(1) And 1) = 1
        message = body.ToArray()
        Return True
    End Function

    Private Function ReadExactly(ByVal count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim read As Integer = 0
        Do While read < count
            Dim n As Integer = Me.stream.Read(buffer, read, count - read)
            If n = 0 Then Return Nothing
            read += n
        Loop
        Return buffer
    End Function

    ''' <summary>Sends a reply in packets of the agreed size, the last one marked.</summary>
    Private Sub Send(ByVal reply As MemoryStream)
        Dim data As Byte() = reply.ToArray()
        Dim offset As Integer = 0
        Dim packetId As Byte = 1
        Do
            Dim length As Integer = Math.Min(Me.packetSize - 8, data.Length - offset)
            Dim last As Boolean = offset + length = data.Length
            Dim header As Byte() = {ReplyPacket, If(last, CByte(1), CByte(0)), CByte((length + 8) >> 8), CByte((length + 8) And &HFF), 0, 0, packetId, 0}
            Me.stream.Write(header, 0, 8)
            Me.stream.Write(data, offset, length)
            offset += length
            packetId = CByte((packetId + 1) And &HFF)
            If last Then Exit Do
        Loop
    End Sub

    ''' <summary>VERSION, ENCRYPTION (not supported), INSTOPT and MARS (off).</summary>
    Private Shared Function PreLoginReply() As MemoryStream
        Dim reply As New MemoryStream()
        Dim tokens As Byte() = {0, 1, 2, 4}
        Dim options As Byte()() = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim offset As Integer = options.Length * 5 + 1
        For i As Integer = 0 To options.Length - 1
            Dim length As Integer = options(i).Length
            reply.Write({tokens(i), CByte(offset >> 8), CByte(offset And &HFF), CByte(length >> 8), CByte(length And &HFF)}, 0, 5)
            offset += length
        Next
        reply.WriteByte(&HFF)
        For Each data As Byte() In options
            reply.Write(data, 0, data.Length)
        Next
        Return reply
    End Function

    ''' <summary>Takes any login: LOGINACK for TDS 7.4, the database, the collation and the packet size it asked for, DONE.</summary>
    Private Function LoginReply(ByVal login As Byte()) As MemoryStream
        ' No user name or password is read or checked here, so every login succeeds, unlike SQL
        ' Server, which rejects a login it cannot authenticate.
        Dim requested As Integer = BitConverter.ToInt32(login, 8)
        If requested >= 512 Then Me.packetSize = requested
        Dim databaseName As String = Encoding.Unicode.GetString(login, BitConverter.ToUInt16(login, 68), BitConverter.ToUInt16(login, 70) * 2)
        ' An empty database name falls back to master here, whereas SQL Server uses the login's
        ' default database.
        If databaseName = "" Then databaseName = "master"

        Dim reply As New MemoryStream()
        Dim writer As New BinaryWriter(reply)
        Dim ack As New MemoryStream()
        Dim ackWriter As New BinaryWriter(ack)
        ackWriter.Write(CByte(1))
        ackWriter.Write(New Byte() {&H74, 0, 0, 4})
        WriteBVarChar(ackWriter, "SQL Server stand-in")
        ackWriter.Write(New Byte() {15, 0, 7, &HD0})
        writer.Write(LoginAckToken)
        writer.Write(CUShort(ack.Length))
        writer.Write(ack.ToArray())

        WriteEnvChange(writer, 1, StringChange(databaseName, "master"))
        Dim collationChange As Byte() = New Byte() {CByte(Collation.Length)}.Concat(Collation).Concat({CByte(0)}).ToArray()
        WriteEnvChange(writer, 7, collationChange)
        WriteEnvChange(writer, 4, StringChange(Me.packetSize.ToString(), "4096"))
        WriteDone(writer, DoneToken, 0, 0, 0)
        Return reply
    End Function

    ''' <summary>Runs sp_executesql: the statement, then the declared parameters by name.</summary>
    Private Function RpcReply(ByVal message As Byte()) As MemoryStream
        Dim reader As BinaryReader = SkipAllHeaders(message)
        Dim nameLength As UShort = reader.ReadUInt16()
        Dim isExecuteSql As Boolean
        If nameLength = &HFFFF Then
            isExecuteSql = reader.ReadUInt16() = 10
        Else
            isExecuteSql = String.Equals(Encoding.Unicode.GetString(reader.ReadBytes(nameLength * 2)), "sp_executesql", StringComparison.OrdinalIgnoreCase)
        End If
        reader.ReadUInt16()
        Dim values As New List(Of KeyValuePair(Of String, Object))
        Try
            Do While reader.BaseStream.Position < message.Length
                Dim name As String = Encoding.Unicode.GetString(reader.ReadBytes(reader.ReadByte() * 2))
                reader.ReadByte()
                values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(reader)))
            Loop
        Catch ex As NotSupportedException
            Return ErrorReply(ex.Message, True)
        End Try
        ' Any procedure other than sp_executesql gets an error here, whereas SQL Server runs any
        ' stored procedure the caller may execute.
        If Not isExecuteSql OrElse values.Count = 0 Then
            Return ErrorReply("The SQL Server stand-in runs sp_executesql only.", True)
        End If
        Dim parameters As Dictionary(Of String, Object) = values.Skip(2).ToDictionary(Function(p) p.Key, Function(p) p.Value)
        Return Me.Results(CStr(values(0).Value), parameters, True)
    End Function

    ''' <summary>
    ''' The statements' results. A SELECT's count goes with its own command code; in a procedure
    ''' each statement ends with DONEINPROC and the call with DONEPROC.
    ''' </summary>
    Private Function Results(ByVal sql As String, ByVal parameters As Dictionary(Of String, Object), ByVal inProcedure As Boolean) As MemoryStream
        Dim reply As New MemoryStream()
        Dim writer As New BinaryWriter(reply)
        For Each result As StatementResult In Me.server.Execute(sql, parameters)
            If result.ErrorMessage IsNot Nothing Then
                WriteError(writer, result.ErrorMessage)
                WriteDone(writer, If(inProcedure, DoneProcToken, DoneToken), DoneError, result.Command, 0)
                Return reply
            End If
            If result.Names IsNot Nothing Then
                WriteRows(writer, result)
            End If
            Dim status As UShort = If(result.RowsAffected >= 0 AndAlso result.Command <> 0, DoneCount, 0US)
            WriteDone(writer, If(inProcedure, DoneInProcToken, DoneToken), status Or DoneMore, result.Command, result.RowsAffected)
        Next
        WriteDone(writer, If(inProcedure, DoneProcToken, DoneToken), 0, 0, 0)
        Return reply
    End Function

    Private Shared Function ErrorReply(ByVal message As String, ByVal inProcedure As Boolean) As MemoryStream
        Dim reply As New MemoryStream()
        Dim writer As New BinaryWriter(reply)
        WriteError(writer, message)
        WriteDone(writer, If(inProcedure, DoneProcToken, DoneToken), DoneError, 0, 0)
        Return reply
    End Function

    ''' <summary>Skips ALL_HEADERS, whose first four bytes give its whole length.</summary>
    Private Shared Function SkipAllHeaders(ByVal message As Byte()) As BinaryReader
        Dim reader As New BinaryReader(New MemoryStream(message), Encoding.Unicode)
        reader.BaseStream.Position = BitConverter.ToUInt32(message, 0)
        Return reader
    End Function

    ''' <summary>A parameter's TYPE_INFO and value: int, varchar, nvarchar or money; DBNull for NULL.</summary>
    Private Shared Function ReadValue(ByVal reader As BinaryReader) As Object
        Dim type As Byte = reader.ReadByte()
        Select Case type
            Case IntNType
                reader.ReadByte()
                Select Case reader.ReadByte()
                    Case 0 : Return DBNull.Value
                    Case 1 : Return CInt(reader.ReadByte())
                    Case 2 : Return CInt(reader.ReadInt16())
                    Case 4 : Return reader.ReadInt32()
                    Case Else : Return reader.ReadInt64()
                End Select
            Case MoneyNType
                reader.ReadByte()
                Select Case reader.ReadByte()
                    Case 0 : Return DBNull.Value
                    Case 4 : Return reader.ReadInt32() / 10000D
                    Case Else
                        Dim high As Long = reader.ReadInt32()
                        Return ((high << 32) Or reader.ReadUInt32()) / 10000D
                End Select
            Case VarCharType, NVarCharType
                Dim maxLength As UShort = reader.ReadUInt16()
                reader.ReadBytes(Collation.Length)
                Dim data As Byte() = If(maxLength = &HFFFF, ReadPartlyLengthPrefixed(reader), Nothing)
                If maxLength <> &HFFFF Then
                    Dim length As UShort = reader.ReadUInt16()
                    data = If(length = &HFFFF, Nothing, reader.ReadBytes(length))
                End If
                If data Is Nothing Then Return DBNull.Value
                Return If(type = NVarCharType, Encoding.Unicode, VarCharEncoding).GetString(data)
            Case Else
                Throw New NotSupportedException("The SQL Server stand-in takes int, varchar, nvarchar and money parameters, not TDS type 0x" & type.ToString("X2") & ".")
        End Select
    End Function

    ''' <summary>A (max) value: its total length (all ones for NULL), then chunks to one of length 0.</summary>
    Private Shared Function ReadPartlyLengthPrefixed(ByVal reader As BinaryReader) As Byte()
        If reader.ReadUInt64() = ULong.MaxValue Then Return Nothing
        Dim data As New MemoryStream()
        Dim chunk As Integer = reader.ReadInt32()
        Do While chunk > 0
            data.Write(reader.ReadBytes(chunk), 0, chunk)
            chunk = reader.ReadInt32()
        Loop
        Return data.ToArray()
    End Function

    ''' <summary>COLMETADATA and a ROW for each row: int as INTN(4), money as MONEYN(8), the rest as varchar.</summary>
    Private Shared Sub WriteRows(ByVal writer As BinaryWriter, ByVal result As StatementResult)
        ' Every column that is neither int nor money goes out as varchar(8000) in code page 1252,
        ' whatever its declared type, whereas SQL Server describes each column by its own type
        ' (datetime, nvarchar, decimal and so on); a client reading such a column therefore gets a
        ' string here.
        Dim types As Byte() = result.Types.Select(Function(t) If(t.ToUpperInvariant().Contains("INT"), IntNType, If(t.ToUpperInvariant().Contains("MONEY"), MoneyNType, VarCharType))).ToArray()
        writer.Write(ColMetadataToken)
        writer.Write(CUShort(types.Length))
        For column As Integer = 0 To types.Length - 1
            writer.Write(0UI)
            writer.Write(CUShort(1))
            writer.Write(types(column))
            Select Case types(column)
                Case IntNType
                    writer.Write(CByte(4))
                Case MoneyNType
                    writer.Write(CByte(8))
                Case Else
                    writer.Write(CUShort(8000))
                    writer.Write(Collation)
            End Select
            WriteBVarChar(writer, result.Names(column))
        Next
        For Each row As Object() In result.Rows
            writer.Write(RowToken)
            For column As Integer = 0 To types.Length - 1
                Dim value As Object = row(column)
                Dim isNull As Boolean = value Is Nothing OrElse TypeOf value Is DBNull
                Select Case types(column)
                    Case IntNType
                        writer.Write(If(isNull, CByte(0), CByte(4)))
                        If Not isNull Then writer.Write(Convert.ToInt32(value))
                    Case MoneyNType
                        writer.Write(If(isNull, CByte(0), CByte(8)))
                        If Not isNull Then
                            Dim units As Long = Decimal.ToInt64(Decimal.Round(Convert.ToDecimal(value) * 10000D))
                            writer.Write(CInt(units >> 32))
                            writer.Write(CUInt(units And &HFFFFFFFFL))
                        End If
                    Case Else
                        If isNull Then
                            writer.Write(UShort.MaxValue)
                        Else
                            Dim data As Byte() = VarCharEncoding.GetBytes(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
                            writer.Write(CUShort(data.Length))
                            writer.Write(data)
                        End If
                End Select
            Next
        Next
    End Sub

    ''' <summary>ERROR: number 50000, state 1, class 16, the message, this server's name, no procedure, line 1.</summary>
    Private Shared Sub WriteError(ByVal writer As BinaryWriter, ByVal message As String)
        Dim token As New MemoryStream()
        Dim tokenWriter As New BinaryWriter(token)
        ' Every error goes out as number 50000, class 16, whatever failed, whereas SQL Server
        ' reports the engine's own error number and severity; client code that tests
        ' SqlException.Number sees only 50000 here.
        tokenWriter.Write(50000)
        tokenWriter.Write(CByte(1))
        tokenWriter.Write(CByte(16))
        tokenWriter.Write(CUShort(message.Length))
        tokenWriter.Write(Encoding.Unicode.GetBytes(message))
        WriteBVarChar(tokenWriter, "SqlServerStandIn")
        WriteBVarChar(tokenWriter, "")
        tokenWriter.Write(1)
        writer.Write(ErrorToken)
        writer.Write(CUShort(token.Length))
        writer.Write(token.ToArray())
    End Sub

    Private Shared Sub WriteDone(ByVal writer As BinaryWriter, ByVal token As Byte, ByVal status As UShort, ByVal command As UShort, ByVal count As Long)
        writer.Write(token)
        writer.Write(status)
        writer.Write(command)
        writer.Write(count)
    End Sub

    Private Shared Sub WriteEnvChange(ByVal writer As BinaryWriter, ByVal type As Byte, ByVal change As Byte())
        writer.Write(EnvChangeToken)
        writer.Write(CUShort(change.Length + 1))
        writer.Write(type)
        writer.Write(change)
    End Sub

    ''' <summary>An ENVCHANGE's new and old value, each a B_VARCHAR.</summary>
    Private Shared Function StringChange(ByVal newValue As String, ByVal oldValue As String) As Byte()
        Dim change As New MemoryStream()
        Dim writer As New BinaryWriter(change)
        WriteBVarChar(writer, newValue)
        WriteBVarChar(writer, oldValue)
        Return change.ToArray()
    End Function

    Private Shared Sub WriteBVarChar(ByVal writer As BinaryWriter, ByVal value As String)
        writer.Write(CByte(value.Length))
        writer.Write(Encoding.Unicode.GetBytes(value))
    End Sub

End Class
