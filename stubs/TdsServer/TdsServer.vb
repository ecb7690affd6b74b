' SQL Server stand-in for the site: a small TDS listener on 127.0.0.1:1433, written from the MS-TDS
' documentation and from what SqlClient sends. It answers PRELOGIN (no encryption) and LOGIN7 for any
' login, runs RPC calls to a stored procedure by name, sp_executesql and plain SQL batches on the
' PostgreSQL database qvtag (db/qvtag.sql), and answers with result sets, output parameters, the
' return status and errors as SQL Server does. A procedure is the function of that name in schema
' dbo; its output parameters are the columns of the one row it returns. It holds no data and no
' procedure logic of its own.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Npgsql
Imports NpgsqlTypes

Module TdsServer

    Friend PgSource As NpgsqlDataSource

    Sub Main()
        PgSource = NpgsqlDataSource.Create(If(Environment.GetEnvironmentVariable("TDS_PG"), "Host=/var/run/postgresql;Database=qvtag;Username=root"))
        Dim listener As New TcpListener(IPAddress.Loopback, 1433)
        listener.Start()
        Console.WriteLine("TDS stand-in listening on 127.0.0.1:1433")
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Call New TdsSession(client).Run()) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

End Module

''' <summary>A parameter as SqlClient sends it in an RPC request.</summary>
Class RpcParam
    Public Name As String
    Public Value As Object
    Public IsOutput As Boolean
    Public IsDefault As Boolean
End Class

Class TdsSession
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private packetSize As Integer = 4096
    Private db As NpgsqlConnection

    Sub New(tcp As TcpClient)
        client = tcp
        stream = tcp.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte
                Dim message As Byte() = ReadMessage(type)
                If message Is Nothing Then Exit Do
                Select Case type
                    Case &H12 : Send(PreloginResponse())
                    ' Any login name and password are accepted without being checked, whereas SQL
                    ' Server refuses an unknown login or a wrong password with error 18456.
                    Case &H10 : Send(LoginResponse(message))
                    Case &H1 : Send(RunBatch(message))
                    Case &H3 : Send(RunRpc(message))
                    Case &H6 : Send(Done(&HFD, &H20, 0))
                    Case Else : Send(Done(&HFD, 0, 0))
                End Select
            Loop
        Catch ex As IOException
        Finally
            If db IsNot Nothing Then db.Dispose()
            client.Close()
        End Try
    End Sub

#Region "Packets"
    Private Function ReadFull(buffer As Byte(), count As Integer) As Boolean
        Dim read As Integer = 0
        While read < count
            Dim n As Integer = stream.Read(buffer, read, count - read)
            If n = 0 Then Return False
            read += n
        End While
        Return True
    End Function

    ''' <summary>Joins the packets of one message; Nothing when the client has gone.</summary>
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim body As New MemoryStream()
        Do
            Dim header(7) As Byte
            If Not ReadFull(header, 8) Then Return Nothing
            type = header(0)
            Dim length As Integer = (CInt(header(2)) << 8) Or header(3)
            Dim data(length - 9) As Byte
            If Not ReadFull(data, length - 8) Then Return Nothing
            body.Write(data, 0, data.Length)
            If (header(1) And 1) = 1 Then Return body.ToArray()
        Loop
    End Function

    ''' <summary>Sends a tabular result, split into packets of the negotiated size.</summary>
    Private Sub Send(data As Byte())
        Dim offset As Integer = 0
        Dim packetId As Integer = 1
        Do
            Dim n As Integer = Math.Min(packetSize - 8, data.Length - offset)
            Dim last As Boolean = offset + n >= data.Length
            Dim packet(n + 7) As Byte
            packet(0) = 4
            packet(1) = If(last, CByte(1), CByte(0))
            packet(2) = CByte((n + 8) >> 8)
            packet(3) = CByte((n + 8) And &HFF)
            packet(6) = CByte(packetId And &HFF)
            Array.Copy(data, offset, packet, 8, n)
            stream.Write(packet, 0, packet.Length)
            offset += n
            packetId += 1
            If last Then Exit Do
        Loop
    End Sub
#End Region

#Region "Login"
    Private Function PreloginResponse() As Byte()
        ' VERSION, ENCRYPTION (2: not supported), INSTOPT, THREADID, MARS, then the terminator.
        Dim options As Byte()() = {New Byte() {16, 0, 7, 208, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim w As New MemoryStream()
        Dim offset As Integer = options.Length * 5 + 1
        For i As Integer = 0 To options.Length - 1
            w.Write(New Byte() {CByte(i), CByte(offset >> 8), CByte(offset And &HFF), 0, CByte(options(i).Length)}, 0, 5)
            offset += options(i).Length
        Next
        w.WriteByte(&HFF)
        For Each o As Byte() In options
            w.Write(o, 0, o.Length)
        Next
        Return w.ToArray()
    End Function

    Private Function LoginResponse(login As Byte()) As Byte()
        Dim requested As Integer = BitConverter.ToInt32(login, 8)
        Dim w As New TokenWriter()
        ' The database is always reported as qvtag, changed from master, whatever database the
        ' connection asked for; SQL Server would switch to the requested database or refuse the
        ' login.
        w.EnvChange(1, "qvtag", "master")
        Dim collation As New MemoryStream()
        collation.WriteByte(5)
        collation.Write(TokenWriter.Collation, 0, 5)
        collation.WriteByte(0)
        w.EnvChangeRaw(7, collation.ToArray())
        If requested >= 512 AndAlso requested <= 32767 Then
            w.EnvChange(4, requested.ToString(), packetSize.ToString())
        End If
        Dim ack As New TokenWriter()
        ack.Byte1(1)
        ack.Bytes(New Byte() {&H74, 0, 0, 4})
        ack.BVarchar("Microsoft SQL Server")
        ack.Bytes(New Byte() {16, 0, 7, 208})
        w.Byte1(&HAD)
        w.UInt16(ack.Length)
        w.Bytes(ack.ToArray())
        w.Bytes(Done(&HFD, 0, 0))
        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested
        Return w.ToArray()
    End Function
#End Region

#Region "Requests"
    Private Shared Function SkipAllHeaders(r As BinaryReader) As BinaryReader
        Dim total As Integer = r.ReadInt32()
        r.BaseStream.Position += total - 4
        Return r
    End Function

    Private Function RunBatch(message As Byte()) As Byte()
        Dim r As BinaryReader = SkipAllHeaders(New BinaryReader(New MemoryStream(message)))
        Dim text As String = Encoding.Unicode.GetString(message, CInt(r.BaseStream.Position), message.Length - CInt(r.BaseStream.Position))
        Dim w As New TokenWriter()
        Try
            Using cmd As New NpgsqlCommand(text, Connection())
                WriteResults(cmd, w, &HFD)
            End Using
            w.Bytes(Done(&HFD, 0, 0))
        Catch ex As Exception
            w.ErrorToken(ex.Message, "")
            w.Bytes(Done(&HFD, 2, 0))
        End Try
        Return w.ToArray()
    End Function

    Private Function RunRpc(message As Byte()) As Byte()
        Dim r As BinaryReader = SkipAllHeaders(New BinaryReader(New MemoryStream(message)))
        Dim nameLength As Integer = r.ReadUInt16()
        Dim procName As String
        If nameLength = &HFFFF Then
            ' Of the well-known procedure ids only 10, sp_executesql, is recognised; any other,
            ' such as sp_prepare or sp_execute, leaves an empty name and the call then ends in an
            ' error, while SQL Server runs them.
            procName = If(r.ReadUInt16() = 10, "sp_executesql", "")
        Else
            procName = Encoding.Unicode.GetString(r.ReadBytes(nameLength * 2))
        End If
        r.ReadUInt16()
        Dim params As New List(Of RpcParam)
        While r.BaseStream.Position < message.Length
            Dim p As New RpcParam()
            p.Name = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
            Dim status As Byte = r.ReadByte()
            p.IsOutput = (status And 1) = 1
            p.IsDefault = (status And 2) = 2
            p.Value = TdsValues.Read(r)
            params.Add(p)
        End While
        procName = procName.Split("."c).Last().Trim("["c, "]"c).ToLowerInvariant()

        Dim w As New TokenWriter()
        Try
            Using cmd As New NpgsqlCommand()
                cmd.Connection = Connection()
                If procName = "sp_executesql" Then
                    cmd.CommandText = CStr(params(0).Value)
                    For Each p As RpcParam In params.Skip(2)
                        cmd.Parameters.Add(New NpgsqlParameter(p.Name.TrimStart("@"c), p.Value))
                    Next
                    WriteResults(cmd, w, &HFF)
                Else
                    Dim args As New List(Of String)
                    For Each p As RpcParam In params.Where(Function(x) Not x.IsOutput AndAlso Not x.IsDefault)
                        Dim name As String = "p" & args.Count
                        args.Add("""" & p.Name.TrimStart("@"c).ToLowerInvariant() & """ => @" & name)
                        Dim value As New NpgsqlParameter(name, p.Value)
                        If TypeOf p.Value Is String OrElse p.Value Is DBNull.Value Then value.NpgsqlDbType = NpgsqlDbType.Unknown
                        cmd.Parameters.Add(value)
                    Next
                    cmd.CommandText = "SELECT * FROM dbo.""" & procName & """(" & String.Join(", ", args) & ")"
                    Dim outputs As List(Of RpcParam) = params.Where(Function(x) x.IsOutput).ToList()
                    If outputs.Count = 0 Then
                        WriteResults(cmd, w, &HFF)
                        ' The return status is always 0, here and for procedures with output
                        ' parameters; SQL Server sends the value the procedure returned.
                        w.ReturnStatus(0)
                    Else
                        Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                            Dim hasRow As Boolean = reader.Read()
                            w.ReturnStatus(0)
                            For i As Integer = 0 To outputs.Count - 1
                                Dim column As String = outputs(i).Name.TrimStart("@"c)
                                Dim value As Object = DBNull.Value
                                For c As Integer = 0 To reader.FieldCount - 1
                                    If hasRow AndAlso String.Equals(reader.GetName(c), column, StringComparison.OrdinalIgnoreCase) Then value = reader.GetValue(c)
                                Next
                                w.ReturnValue(CUShort(params.IndexOf(outputs(i))), outputs(i).Name, value)
                            Next
                        End Using
                    End If
                End If
            End Using
            w.Bytes(Done(&HFE, 0, 0))
        Catch ex As Exception
            w.ErrorToken(ex.Message, procName)
            w.Bytes(Done(&HFE, 2, 0))
        End Try
        Return w.ToArray()
    End Function

    Private Function Connection() As NpgsqlConnection
        If db Is Nothing Then db = PgSource.OpenConnection()
        Return db
    End Function

    ''' <summary>Each result set becomes COLMETADATA, its rows and a DONE token of the given kind.</summary>
    Private Shared Sub WriteResults(cmd As NpgsqlCommand, w As TokenWriter, doneToken As Byte)
        Using reader As NpgsqlDataReader = cmd.ExecuteReader()
            Do
                If reader.FieldCount > 0 Then
                    Dim rows As New List(Of Object())
                    While reader.Read()
                        Dim values(reader.FieldCount - 1) As Object
                        reader.GetValues(values)
                        rows.Add(values)
                    End While
                    Dim columns As New List(Of TdsColumn)
                    For c As Integer = 0 To reader.FieldCount - 1
                        Dim index As Integer = c
                        columns.Add(New TdsColumn(reader.GetName(c), reader.GetFieldType(c), rows.Select(Function(v) v(index))))
                    Next
                    w.ColMetadata(columns)
                    For Each values As Object() In rows
                        w.Byte1(&HD1)
                        For c As Integer = 0 To columns.Count - 1
                            TdsValues.Write(w, columns(c), values(c))
                        Next
                    Next
                    w.Bytes(Done(doneToken, &H11, rows.Count))
                Else
                    w.Bytes(Done(doneToken, &H11, Math.Max(reader.RecordsAffected, 0)))
                End If
            Loop While reader.NextResult()
        End Using
    End Sub

    Private Shared Function Done(token As Byte, status As Integer, rowCount As Long) As Byte()
        Dim w As New TokenWriter()
        w.Byte1(token)
        w.UInt16(status)
        w.UInt16(0)
        w.Bytes(BitConverter.GetBytes(rowCount))
        Return w.ToArray()
    End Function
#End Region

End Class
