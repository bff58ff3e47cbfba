' SqlServerStandIn: a stand-in for Microsoft SQL Server, used to run TelviTix here, where SQL Server
' itself can't be had. This file is one client connection: the part of TDS 7.4 (MS-TDS) that Mono's
' managed SqlClient uses - PRELOGIN without TLS, LOGIN7, SQL batches, sp_executesql RPCs, attention -
' with each batch handed to SQLite on the connection's own SqliteConnection (so last_insert_rowid() is
' this connection's own, like scope_identity()).
Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Public Class TdsSession

    ' Message types (MS-TDS 2.2.3.1.1)
    Private Const SqlBatch As Byte = &H1
    Private Const RpcRequest As Byte = &H3
    Private Const TabularResult As Byte = &H4
    Private Const Attention As Byte = &H6
    Private Const Login7 As Byte = &H10
    Private Const PreLogin As Byte = &H12

    ' Tokens (2.2.7)
    Private Const ColMetadataToken As Byte = &H81
    Private Const RowToken As Byte = &HD1
    Private Const ErrorToken As Byte = &HAA
    Private Const LoginAckToken As Byte = &HAD
    Private Const EnvChangeToken As Byte = &HE3
    Private Const ReturnStatusToken As Byte = &H79
    Private Const DoneToken As Byte = &HFD
    Private Const DoneProcToken As Byte = &HFE
    Private Const DoneInProcToken As Byte = &HFF

    ' DONE status bits
    Private Const DoneMore As Integer = &H1
    Private Const DoneError As Integer = &H2
    Private Const DoneCount As Integer = &H10
    Private Const DoneAttn As Integer = &H20

    ' SQL_Latin1_General_CP1_CI_AS: LCID 0x0409, case/accent-insensitive flags, sort id 52 (code page 1252).
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly BaseDate As New DateTime(1900, 1, 1)
    Private Shared ReadOnly InsertWithoutColumns As New Regex("^INSERT\s+(?:INTO\s+)?(\[[^\]]+\]|\w+)\s*VALUES\b", RegexOptions.IgnoreCase)
    Private Shared ReadOnly DateTextPattern As New Regex("^\d{4}-\d\d-\d\d( \d\d:\d\d(:\d\d(\.\d+)?)?)?$")

    Private Enum Kind
        BigInt
        Bit
        Float
        DateTime
        Text
    End Enum

    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly db As SqliteConnection
    Private ReadOnly ansi As Encoding = Encoding.GetEncoding(1252)
    Private packetSize As Integer = 4096
    Private packetNumber As Integer = 0
    Private tdsVersion As UInteger = &H74000004UI
    Private resetRequested As Boolean
    ' Names of BIT and DATETIME columns in the schema: an expression such as ISNULL(StationComplete1,0)
    ' AS StationComplete1 has no declared type in SQLite, but SQL Server would return it as bit.
    Private ReadOnly bitColumns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly dateColumns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(client As TcpClient, connectionString As String)
        Me.client = client
        client.NoDelay = True
        stream = client.GetStream()
        db = New SqliteConnection(connectionString)
    End Sub

    Public Sub Run()
        Try
            db.Open()
            LearnColumnTypes()
            Do
                Dim type As Byte
                Dim message As Byte() = ReadMessage(type)
                If message Is Nothing Then Exit Do
                Select Case type
                    Case PreLogin
                        SendPreLoginResponse()
                    Case Login7
                        HandleLogin(message)
                    Case SqlBatch
                        Dim start As Integer = SkipAllHeaders(message)
                        Execute(Encoding.Unicode.GetString(message, start, message.Length - start), New List(Of KeyValuePair(Of String, Object)), False)
                    Case RpcRequest
                        HandleRpc(message)
                    Case Attention
                        Dim w As New TokenWriter()
                        WriteDone(w, DoneToken, DoneAttn, 0, 0)
                        Send(w)
                    Case Else
                        Dim w As New TokenWriter()
                        WriteError(w, "The SQL Server stand-in does not handle TDS message type 0x" & type.ToString("X2"))
                        WriteDone(w, DoneToken, DoneError, 0, 0)
                        Send(w)
                End Select
            Loop
        Catch ex As IOException
            ' the client went away
        Catch ex As Exception
            Console.Error.WriteLine("session ended: " & ex.ToString())
        Finally
            db.Dispose()
            client.Close()
        End Try
    End Sub

    ' ---- packets ----

    ' Reads one whole message (packets up to the one marked end of message). Nothing at end of stream.
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim body As New MemoryStream()
        Dim header(7) As Byte
        Dim first As Boolean = True
        Do
            If Not ReadFully(header, 8) Then Return Nothing
            If first Then
                type = header(0)
                ' status 0x08 / 0x10: a pooled connection is being reused and asks for a reset
                resetRequested = (header(1) And &H18) <> 0
                first = False
            End If
            Dim length As Integer = header(2) * 256 + header(3)
            Dim data(length - 9) As Byte
            If Not ReadFully(data, length - 8) Then Return Nothing
            body.Write(data, 0, data.Length)
            If (header(1) And 1) <> 0 Then Return body.ToArray()
        Loop
    End Function

    Private Function ReadFully(buffer As Byte(), count As Integer) As Boolean
        Dim done As Integer = 0
        While done < count
            Dim n As Integer = stream.Read(buffer, done, count - done)
            If n <= 0 Then Return False
            done += n
        End While
        Return True
    End Function

    ' Sends a reply split into packets of the negotiated size.
    Private Sub Send(w As TokenWriter)
        Dim payload As Byte() = w.ToArray()
        Dim output As New MemoryStream()
        Dim offset As Integer = 0
        Do
            Dim n As Integer = Math.Min(packetSize - 8, payload.Length - offset)
            Dim last As Boolean = offset + n >= payload.Length
            packetNumber = (packetNumber + 1) Mod 256
            output.Write(New Byte() {TabularResult, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 0, CByte(packetNumber), 0}, 0, 8)
            output.Write(payload, offset, n)
            offset += n
            If last Then Exit Do
        Loop
        stream.Write(output.ToArray(), 0, CInt(output.Length))
    End Sub

    Private Function SkipAllHeaders(message As Byte()) As Integer
        If tdsVersion < &H72000000UI OrElse message.Length < 4 Then Return 0
        Dim total As Integer = BitConverter.ToInt32(message, 0)
        Return If(total >= 4 AndAlso total <= message.Length, total, 0)
    End Function

    ' ---- login ----

    Private Sub SendPreLoginResponse()
        ' VERSION 12.0.2000, ENCRYPTION = ENCRYPT_NOT_SUP (so no TLS), INSTOPT, THREADID (empty), MARS off
        Dim options As Byte()() = {New Byte() {12, 0, 7, 208, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim w As New TokenWriter()
        Dim offset As Integer = options.Length * 5 + 1
        For i As Integer = 0 To options.Length - 1
            w.Write(CByte(i))
            w.WriteUInt16BE(offset)
            w.WriteUInt16BE(options(i).Length)
            offset += options(i).Length
        Next
        w.Write(CByte(&HFF))
        For Each value As Byte() In options
            w.Write(value)
        Next
        Send(w)
    End Sub

    ' Any user and password are let in. The reply names the TDS version the client asked for (7.2 to 7.4).
    Private Sub HandleLogin(message As Byte())
        Dim requested As UInteger = BitConverter.ToUInt32(message, 4)
        If requested >= &H72000000UI AndAlso requested <= &H74000004UI Then tdsVersion = requested
        Dim size As Integer = BitConverter.ToInt32(message, 8)
        If size >= 512 AndAlso size <= 32767 Then packetSize = size
        Dim database As String = Encoding.Unicode.GetString(message, BitConverter.ToUInt16(message, 68), BitConverter.ToUInt16(message, 70) * 2)
        If database = "" Then database = "master"

        Dim w As New TokenWriter()
        WriteEnvChange(w, 1, database, "master")
        w.Write(EnvChangeToken)
        w.Write(CUShort(3 + Collation.Length))
        w.Write(CByte(7))
        w.Write(CByte(Collation.Length))
        w.Write(Collation)
        w.Write(CByte(0))
        WriteEnvChange(w, 2, "us_english", "")
        Dim program As String = "Microsoft SQL Server"
        w.Write(LoginAckToken)
        w.Write(CUShort(1 + 4 + 1 + program.Length * 2 + 4))
        w.Write(CByte(1))
        w.Write(New Byte() {CByte(tdsVersion >> 24), CByte((tdsVersion >> 16) And &HFF), CByte((tdsVersion >> 8) And &HFF), CByte(tdsVersion And &HFF)})
        w.WriteBVarChar(program)
        w.Write(New Byte() {12, 0, 7, 208})
        WriteEnvChange(w, 4, packetSize.ToString(), "4096")
        WriteDone(w, DoneToken, 0, 0, 0)
        Send(w)
    End Sub

    ' ---- requests ----

    ' An RPC is taken only as sp_executesql (by name or as proc id 10): statement, declarations, values.
    Private Sub HandleRpc(message As Byte())
        Dim procName As String = ""
        Dim values As New List(Of KeyValuePair(Of String, Object))
        Try
            Dim r As New BinaryReader(New MemoryStream(message))
            r.BaseStream.Position = SkipAllHeaders(message)
            Dim nameLength As Integer = r.ReadUInt16()
            If nameLength = &HFFFF Then
                Dim id As Integer = r.ReadUInt16()
                procName = If(id = 10, "sp_executesql", "proc id " & id)
            Else
                procName = ReadChars(r, nameLength)
            End If
            r.ReadUInt16() ' option flags
            ' (a second RPC in the same request, after a 0x80 or 0xFF separator, is not read)
            While r.BaseStream.Position < message.Length AndAlso message(CInt(r.BaseStream.Position)) < &H80
                Dim name As String = ReadChars(r, r.ReadByte())
                r.ReadByte() ' status flags
                values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(r)))
            End While
        Catch ex As Exception
            SendError("The SQL Server stand-in could not read the RPC request: " & ex.Message, True)
            Return
        End Try
        If Not procName.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse values.Count = 0 Then
            SendError("The SQL Server stand-in runs only sp_executesql, not " & procName, True)
            Return
        End If
        Dim bindings As New List(Of KeyValuePair(Of String, Object))
        For i As Integer = 2 To values.Count - 1
            Dim name As String = values(i).Key.ToLowerInvariant()
            If Not name.StartsWith("@") Then name = "@" & name
            bindings.Add(New KeyValuePair(Of String, Object)(name, values(i).Value))
        Next
        Execute(CStr(values(0).Value), bindings, True)
    End Sub

    ' Runs each statement of a batch and writes its results: COLMETADATA and ROWs for a statement that
    ' returns columns, then a DONE (DONEINPROC within an RPC) with the row count. The first failing
    ' statement ends the batch with an ERROR token and a DONE carrying the error bit.
    Private Sub Execute(sql As String, bindings As List(Of KeyValuePair(Of String, Object)), isRpc As Boolean)
        Dim w As New TokenWriter()
        If resetRequested Then
            ' ENVCHANGE 18: reset connection acknowledged
            w.Write(EnvChangeToken)
            w.Write(CUShort(3))
            w.Write(New Byte() {18, 0, 0})
        End If
        Dim statementDone As Byte = If(isRpc, DoneInProcToken, DoneToken)
        Dim hasPending As Boolean = False
        Dim pendingStatus, pendingCommand As Integer
        Dim pendingCount As Long
        Try
            For Each statement As String In SqlTranslator.Translate(sql)
                If hasPending Then WriteDone(w, statementDone, pendingStatus Or DoneMore, pendingCommand, pendingCount)
                hasPending = False
                Using cmd As SqliteCommand = db.CreateCommand()
                    cmd.CommandText = AddInsertColumns(statement)
                    For Each binding As KeyValuePair(Of String, Object) In bindings
                        cmd.Parameters.AddWithValue(binding.Key, binding.Value)
                    Next
                    Using reader As SqliteDataReader = cmd.ExecuteReader()
                        If reader.FieldCount > 0 Then
                            pendingCount = WriteResultSet(w, reader)
                            pendingCommand = &HC1
                            pendingStatus = DoneCount
                        Else
                            pendingCommand = CommandCode(statement)
                            pendingCount = Math.Max(reader.RecordsAffected, 0)
                            pendingStatus = If(pendingCommand <> 0, DoneCount, 0)
                        End If
                    End Using
                End Using
                hasPending = True
            Next
        Catch ex As Exception
            Console.Error.WriteLine("error: " & ex.Message & " (in: " & sql & ")")
            WriteError(w, ex.Message)
            WriteDone(w, If(isRpc, DoneProcToken, DoneToken), DoneError, 0, 0)
            Send(w)
            Return
        End Try
        If isRpc Then
            If hasPending Then WriteDone(w, DoneInProcToken, pendingStatus Or DoneMore, pendingCommand, pendingCount)
            w.Write(ReturnStatusToken)
            w.Write(0)
            WriteDone(w, DoneProcToken, 0, 0, 0)
        ElseIf hasPending Then
            WriteDone(w, DoneToken, pendingStatus, pendingCommand, pendingCount)
        Else
            WriteDone(w, DoneToken, 0, 0, 0)
        End If
        Send(w)
    End Sub

    ' SQL Server leaves the identity column out of an INSERT without a column list (INSERT INTO
    ' UserPermissions VALUES(@UserID,@PermissionID)); SQLite wants a value for every column, so the
    ' table's other columns are named.
    Private Function AddInsertColumns(statement As String) As String
        Dim m As Match = InsertWithoutColumns.Match(statement)
        If Not m.Success Then Return statement
        Dim columns As New List(Of String)
        Dim hasIdentity As Boolean = False
        Using cmd As SqliteCommand = db.CreateCommand()
            cmd.CommandText = "SELECT name, pk, upper(type) FROM pragma_table_info(@table) ORDER BY cid"
            cmd.Parameters.AddWithValue("@table", m.Groups(1).Value.Trim("["c, "]"c))
            Using reader As SqliteDataReader = cmd.ExecuteReader()
                While reader.Read()
                    If reader.GetInt64(1) = 1 AndAlso reader.GetString(2) = "INTEGER" Then
                        hasIdentity = True
                    Else
                        columns.Add("[" & reader.GetString(0) & "]")
                    End If
                End While
            End Using
        End Using
        If Not hasIdentity Then Return statement
        Dim tableEnd As Integer = m.Groups(1).Index + m.Groups(1).Length
        Return statement.Substring(0, tableEnd) & " (" & String.Join(",", columns) & ") " & statement.Substring(tableEnd).TrimStart()
    End Function

    Private Shared Function CommandCode(statement As String) As Integer
        Dim word As String = statement.Split({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, "("c}, 2)(0).ToUpperInvariant()
        Select Case word
            Case "SELECT" : Return &HC1
            Case "INSERT" : Return &HC3
            Case "DELETE" : Return &HC4
            Case "UPDATE" : Return &HC5
            Case Else : Return 0
        End Select
    End Function

    Private Sub SendError(message As String, isRpc As Boolean)
        Console.Error.WriteLine("error: " & message)
        Dim w As New TokenWriter()
        WriteError(w, message)
        WriteDone(w, If(isRpc, DoneProcToken, DoneToken), DoneError, 0, 0)
        Send(w)
    End Sub

    ' ---- parameter values (TYPE_INFO and value, as SqlClient writes them) ----

    ' Returns what SQLite is given: Long, Double, String (datetimes as yyyy-MM-dd HH:mm:ss.fff) or
    ' DBNull. A bit is 0 or 1. Only the types SqlClient sends for TelviTix's parameters are read.
    Private Function ReadValue(r As BinaryReader) As Object
        Dim type As Byte = r.ReadByte()
        Select Case type
            Case &H26, &H68, &H6D, &H6F
                ' INTN, BITN, FLTN, DATETIMN: length-prefixed
                r.ReadByte() ' maximum length
                Dim length As Integer = r.ReadByte()
                If length = 0 Then Return DBNull.Value
                Return FixedValue(type, r.ReadBytes(length))
            Case &HA7, &HE7
                ' varchar, nvarchar; maximum length 0xFFFF means (max), sent as PLP
                Dim maxLength As Integer = r.ReadUInt16()
                r.ReadBytes(5) ' collation
                If maxLength = &HFFFF Then Return Decode(type, ReadPlp(r))
                Dim length As Integer = r.ReadUInt16()
                Return Decode(type, If(length = &HFFFF, Nothing, r.ReadBytes(length)))
            Case &H23, &H63
                ' text, ntext
                r.ReadInt32() ' maximum length
                r.ReadBytes(5) ' collation
                Dim length As Integer = r.ReadInt32()
                Return Decode(type, If(length = -1, Nothing, r.ReadBytes(length)))
            Case Else
                Throw New NotSupportedException("parameter type 0x" & type.ToString("X2") & " is not handled")
        End Select
    End Function

    Private Shared Function FixedValue(type As Byte, data As Byte()) As Object
        Select Case type
            Case &H26 ' INTN
                Select Case data.Length
                    Case 1 : Return CLng(data(0))
                    Case 2 : Return CLng(BitConverter.ToInt16(data, 0))
                    Case 4 : Return CLng(BitConverter.ToInt32(data, 0))
                    Case Else : Return BitConverter.ToInt64(data, 0)
                End Select
            Case &H68 ' BITN
                Return CLng(If(data(0) <> 0, 1, 0))
            Case &H6D ' FLTN
                Return If(data.Length = 4, CDbl(BitConverter.ToSingle(data, 0)), BitConverter.ToDouble(data, 0))
            Case Else ' DATETIMN: days and 1/300 s
                Return DateText(BitConverter.ToInt32(data, 0), BitConverter.ToUInt32(data, 4))
        End Select
    End Function

    Private Function Decode(type As Byte, data As Byte()) As Object
        If data Is Nothing Then Return DBNull.Value
        If type = &HE7 OrElse type = &H63 Then Return Encoding.Unicode.GetString(data)
        Return ansi.GetString(data)
    End Function

    Private Shared Function ReadPlp(r As BinaryReader) As Byte()
        If r.ReadUInt64() = ULong.MaxValue Then Return Nothing
        Dim data As New MemoryStream()
        Do
            Dim chunk As Integer = r.ReadInt32()
            If chunk = 0 Then Exit Do
            data.Write(r.ReadBytes(chunk), 0, chunk)
        Loop
        Return data.ToArray()
    End Function

    Private Shared Function ReadChars(r As BinaryReader, count As Integer) As String
        Return Encoding.Unicode.GetString(r.ReadBytes(count * 2))
    End Function

    Private Shared Function DateText(days As Integer, ticks As UInteger) As String
        Return BaseDate.AddDays(days).AddMilliseconds(Math.Round(ticks * 10 / 3.0)).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    ' ---- results ----

    ' Reads the whole result first: a column without a declared type gets its TDS type from its values.
    Private Function WriteResultSet(w As TokenWriter, reader As SqliteDataReader) As Long
        Dim count As Integer = reader.FieldCount
        Dim declared(count - 1) As String
        For i As Integer = 0 To count - 1
            declared(i) = reader.GetDataTypeName(i).Trim("["c, "]"c).ToUpperInvariant()
        Next
        Dim rows As New List(Of Object())
        While reader.Read()
            Dim values(count - 1) As Object
            reader.GetValues(values)
            rows.Add(values)
        End While

        Dim kinds(count - 1) As Kind
        w.Write(ColMetadataToken)
        w.Write(CUShort(count))
        For i As Integer = 0 To count - 1
            Dim name As String = reader.GetName(i)
            kinds(i) = KindOf(declared(i), name, rows, i)
            w.Write(0)          ' user type
            w.Write(CUShort(1)) ' flags: nullable
            Select Case kinds(i)
                Case Kind.BigInt : w.Write(New Byte() {&H26, 8})
                Case Kind.Bit : w.Write(New Byte() {&H68, 1})
                Case Kind.Float : w.Write(New Byte() {&H6D, 8})
                Case Kind.DateTime : w.Write(New Byte() {&H6F, 8})
                Case Kind.Text ' nvarchar(max)
                    w.Write(CByte(&HE7))
                    w.Write(CUShort(&HFFFF))
                    w.Write(Collation)
            End Select
            w.WriteBVarChar(If(name.Length > 128, name.Substring(0, 128), name))
        Next
        For Each values As Object() In rows
            w.Write(RowToken)
            For i As Integer = 0 To count - 1
                WriteValue(w, kinds(i), values(i))
            Next
        Next
        Return rows.Count
    End Function

    Private Function KindOf(declared As String, name As String, rows As List(Of Object()), column As Integer) As Kind
        Select Case declared
            Case "BIT" : Return Kind.Bit
            Case "DATETIME" : Return Kind.DateTime
            Case "BIGINT" : Return Kind.BigInt
            Case "FLOAT" : Return Kind.Float
            Case "VARCHAR" : Return Kind.Text
        End Select
        ' INTEGER, REAL, TEXT: declared so, or (for an expression) the type of its values.
        If bitColumns.Contains(name) AndAlso declared <> "TEXT" Then Return Kind.Bit
        If dateColumns.Contains(name) AndAlso declared <> "INTEGER" AndAlso declared <> "REAL" Then Return Kind.DateTime
        Dim hasLong, hasDouble, hasText As Boolean
        Dim allDates As Boolean = True
        For Each values As Object() In rows
            Dim value As Object = values(column)
            If TypeOf value Is Long Then
                hasLong = True
            ElseIf TypeOf value Is Double Then
                hasDouble = True
            ElseIf TypeOf value Is String Then
                If CStr(value) <> "" Then hasText = True
                If Not DateTextPattern.IsMatch(CStr(value)) Then allDates = False
            End If
        Next
        ' GETDATE() and date(x) give text here; SQL Server gives datetime.
        If hasText AndAlso allDates AndAlso Not hasLong AndAlso Not hasDouble Then Return Kind.DateTime
        ' ISNULL(number, '') gives '' for NULL here; SQL Server would give 0.
        If hasText Then Return Kind.Text
        If hasDouble Then Return Kind.Float
        If hasLong Then Return Kind.BigInt
        If declared = "INTEGER" Then Return Kind.BigInt
        If declared = "REAL" Then Return Kind.Float
        Return Kind.Text
    End Function

    Private Sub WriteValue(w As TokenWriter, kind As Kind, value As Object)
        If kind = Kind.Text Then
            If value Is DBNull.Value Then
                w.Write(ULong.MaxValue) ' PLP null
                Return
            End If
            Dim data As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(value, CultureInfo.InvariantCulture))
            w.Write(CULng(data.Length))
            If data.Length > 0 Then
                w.Write(data.Length)
                w.Write(data)
            End If
            w.Write(0) ' PLP terminator
            Return
        End If

        If kind = Kind.DateTime Then
            Dim time As DateTime
            If TypeOf value Is String AndAlso DateTime.TryParse(CStr(value), CultureInfo.InvariantCulture, DateTimeStyles.None, time) Then
                Dim days As Integer = (time.Date - BaseDate).Days
                Dim ticks As Long = CLng(Math.Round(time.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then
                    days += 1
                    ticks = 0
                End If
                w.Write(CByte(8))
                w.Write(days)
                w.Write(CUInt(ticks))
            Else
                w.Write(CByte(0))
            End If
            Return
        End If

        ' numbers: a text value is read as a number ('' as 0, as SQL Server converts it), else NULL
        Dim number As Double
        If TypeOf value Is Long OrElse TypeOf value Is Double Then
            number = CDbl(value)
        ElseIf TypeOf value Is String AndAlso CStr(value).Trim() = "" Then
            number = 0
        ElseIf TypeOf value Is String AndAlso Double.TryParse(CStr(value), NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
        ElseIf TypeOf value Is String AndAlso kind = Kind.Bit AndAlso Boolean.TryParse(CStr(value), Nothing) Then
            number = If(Boolean.Parse(CStr(value)), 1, 0)
        Else
            w.Write(CByte(0)) ' NULL
            Return
        End If
        Select Case kind
            Case Kind.BigInt
                w.Write(CByte(8))
                w.Write(If(TypeOf value Is Long, CLng(value), CLng(Math.Round(number))))
            Case Kind.Bit
                w.Write(CByte(1))
                w.Write(CByte(If(number <> 0, 1, 0)))
            Case Else
                w.Write(CByte(8))
                w.Write(number)
        End Select
    End Sub

    Private Sub WriteDone(w As TokenWriter, token As Byte, status As Integer, command As Integer, count As Long)
        w.Write(token)
        w.Write(CUShort(status))
        w.Write(CUShort(command))
        w.Write(count)
    End Sub

    Private Sub WriteEnvChange(w As TokenWriter, type As Byte, newValue As String, oldValue As String)
        w.Write(EnvChangeToken)
        w.Write(CUShort(3 + (newValue.Length + oldValue.Length) * 2))
        w.Write(type)
        w.WriteBVarChar(newValue)
        w.WriteBVarChar(oldValue)
    End Sub

    Private Sub WriteError(w As TokenWriter, message As String)
        If message.Length > 2000 Then message = message.Substring(0, 2000)
        Dim server As String = "SqlServerStandIn"
        w.Write(ErrorToken)
        w.Write(CUShort(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4))
        w.Write(50000)     ' number
        w.Write(CByte(1))  ' state
        w.Write(CByte(16)) ' class: a user error, the connection stays usable
        w.Write(CUShort(message.Length))
        w.Write(Encoding.Unicode.GetBytes(message))
        w.WriteBVarChar(server)
        w.WriteBVarChar("") ' procedure
        w.Write(1)          ' line
    End Sub

    ' Column types of the schema, for naming the TDS type of expression columns (see bitColumns).
    Private Sub LearnColumnTypes()
        Using cmd As SqliteCommand = db.CreateCommand()
            cmd.CommandText = "SELECT p.name, upper(p.type) FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table'"
            Using reader As SqliteDataReader = cmd.ExecuteReader()
                While reader.Read()
                    Dim type As String = reader.GetString(1).Replace("[", "").Replace("]", "")
                    If type = "BIT" Then bitColumns.Add(reader.GetString(0))
                    If type = "DATETIME" Then dateColumns.Add(reader.GetString(0))
                End While
            End Using
        End Using
    End Sub

End Class

' A little-endian token stream, with the length-prefixed UCS-2 strings and big-endian shorts TDS uses.
Friend Class TokenWriter
    Inherits BinaryWriter

    Public Sub New()
        MyBase.New(New MemoryStream(), Encoding.Unicode)
    End Sub

    Public Sub WriteBVarChar(value As String)
        Write(CByte(value.Length))
        Write(Encoding.Unicode.GetBytes(value))
    End Sub

    Public Sub WriteUInt16BE(value As Integer)
        Write(CByte((value >> 8) And &HFF))
        Write(CByte(value And &HFF))
    End Sub

    Public Function ToArray() As Byte()
        Flush()
        Return CType(BaseStream, MemoryStream).ToArray()
    End Function
End Class
