' Stand-in for the vendor's catalogue database (SQL Server, database cabxpress). It speaks the
' part of TDS 7.4 that the program's SqlClient uses (PRELOGIN without encryption, LOGIN7, SQL
' batches and sp_executesql RPCs) on the loopback address, port 1433, and hands every statement
' to SQLite. Every result comes from the SQLite file.
'
' Usage: TdsStandIn <database file> [schema.sql data.sql ...]
' A database file that does not exist yet is made from the given SQL files, in order.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>
''' Answers the program's SqlClient from a SQLite file, unlike SQL Server, in two ways. A
''' process-wide lock runs each statement alone, so two sessions never execute queries at the same
''' time. Any T-SQL other than a leading SELECT TOP reaches SQLite unchanged and fails there with
''' SQLite's own message.
''' </summary>
Module Program
    ' SQL_Latin1_General_CP1_CI_AS, the server's default collation.
    ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    ReadOnly DbLock As New Object

    Sub Main(ByVal args As String())
        Dim connstr As String = "Data Source=" & args(0)
        If Not File.Exists(args(0)) Then
            Using db As New SqliteConnection(connstr)
                db.Open()
                For i As Integer = 1 To args.Length - 1
                    Using cmd As SqliteCommand = db.CreateCommand()
                        cmd.CommandText = File.ReadAllText(args(i))
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, 1433)
        listener.Start()
        Console.WriteLine("TDS stand-in listening on port 1433 over " & args(0))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Threading.Thread(Sub() Serve(client, connstr))
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

    Sub Serve(ByVal client As TcpClient, ByVal connstr As String)
        Using db As New SqliteConnection(connstr)
            db.Open()
            Dim stream As NetworkStream = client.GetStream()
            Try
                Do
                    Dim type As Integer
                    Dim message As Byte() = ReadMessage(stream, type)
                    If message Is Nothing Then Exit Do
                    Dim reply As New MemoryStream
                    Dim w As New BinaryWriter(reply)
                    Select Case type
                        Case &H12 ' PRELOGIN: version, then encryption not supported
                            w.Write(New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 11, 0, 0, 0, 0, 0, 2})
                        ' Any login is accepted without checking the user or password, and the
                        ' session is always switched to cabxpress, whatever database the login
                        ' names; SQL Server checks both.
                        Case &H10 ' LOGIN7
                            EnvChange(w, 1, "cabxpress", "master")
                            w.Write(CByte(&HE3))
                            w.Write(CUShort(8))
                            w.Write(CByte(7))
                            w.Write(CByte(5))
                            w.Write(Collation)
                            w.Write(CByte(0))
                            Dim name As Byte() = Encoding.Unicode.GetBytes("TdsStandIn")
                            w.Write(CByte(&HAD))
                            w.Write(CUShort(10 + name.Length))
                            w.Write(CByte(1))
                            w.Write(New Byte() {&H74, 0, 0, 4})
                            w.Write(CByte(name.Length \ 2))
                            w.Write(name)
                            w.Write(New Byte() {11, 0, 0, 0})
                            Done(w, &HFD, 0, 0, 0)
                        Case &H1 ' SQL batch
                            Dim r As New BinaryReader(New MemoryStream(message))
                            SkipHeaders(r)
                            Dim sql As String = Encoding.Unicode.GetString(r.ReadBytes(message.Length))
                            Execute(w, db, sql, New Dictionary(Of String, Object), False)
                        Case &H3 ' RPC
                            Rpc(w, db, message)
                        ' An attention only gets a DONE with the attention flag and nothing is
                        ' cancelled, since each statement has already run to the end before the
                        ' next message is read.
                        Case &H6 ' attention
                            Done(w, &HFD, &H20, 0, 0)
                        Case Else
                            Done(w, &HFD, 0, 0, 0)
                    End Select
                    SendMessage(stream, reply.ToArray())
                Loop
            Catch ex As IOException
            End Try
            client.Close()
        End Using
    End Sub

    ''' <summary>Reads packets up to the one marked end of message; Nothing when the client left.</summary>
    Function ReadMessage(ByVal stream As Stream, ByRef type As Integer) As Byte()
        Dim body As New MemoryStream
        Dim header(7) As Byte
        Do
            If Not ReadFully(stream, header, 8) Then Return Nothing
            type = header(0)
            Dim length As Integer = header(2) * 256 + header(3) - 8
            Dim part(length - 1) As Byte
            If Not ReadFully(stream, part, length) Then Return Nothing
            body.Write(part, 0, length)
            If (header(1) And 1) = 1 Then Return body.ToArray()
        Loop
    End Function

    Function ReadFully(ByVal stream As Stream, ByVal buffer As Byte(), ByVal count As Integer) As Boolean
        Dim got As Integer = 0
        While got < count
            Dim n As Integer = stream.Read(buffer, got, count - got)
            If n = 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ''' <summary>Sends a tabular result in packets of at most 4096 bytes.</summary>
    Sub SendMessage(ByVal stream As Stream, ByVal data As Byte())
        Dim offset As Integer = 0
        Dim packetid As Integer = 1
        Do
            Dim size As Integer = Math.Min(4088, data.Length - offset)
            Dim last As Boolean = offset + size = data.Length
            Dim total As Integer = size + 8
            stream.Write(New Byte() {4, CByte(If(last, 1, 0)), CByte(total \ 256), CByte(total Mod 256), 0, 0, CByte(packetid Mod 256), 0}, 0, 8)
            stream.Write(data, offset, size)
            offset += size
            packetid += 1
            If last Then Exit Do
        Loop
    End Sub

    Sub SkipHeaders(ByVal r As BinaryReader)
        Dim total As Integer = r.ReadInt32()
        r.ReadBytes(total - 4)
    End Sub

    ''' <summary>Runs sp_executesql: the statement, its declarations, then the values by name.</summary>
    Sub Rpc(ByVal w As BinaryWriter, ByVal db As SqliteConnection, ByVal message As Byte())
        Dim r As New BinaryReader(New MemoryStream(message))
        SkipHeaders(r)
        Dim namelength As Integer = r.ReadUInt16()
        Dim proc As String
        If namelength = &HFFFF Then
            proc = If(r.ReadUInt16() = 10, "sp_executesql", "")
        Else
            proc = Encoding.Unicode.GetString(r.ReadBytes(namelength * 2))
        End If
        r.ReadUInt16() ' option flags
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While r.BaseStream.Position < r.BaseStream.Length
            Dim name As String = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
            r.ReadByte() ' status flags
            values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(r)))
        End While
        ' Only sp_executesql is served. Any other procedure name gets SQL Server's not-found
        ' message even if SQLite has such an object. The declaration string in the second
        ' parameter is skipped, so declared parameter types are never checked.
        If proc <> "sp_executesql" OrElse values.Count = 0 Then
            ErrorToken(w, "Could not find stored procedure '" & proc & "'.")
            Done(w, &HFE, 2, 0, 0)
            Return
        End If
        Dim bound As New Dictionary(Of String, Object)
        For i As Integer = 2 To values.Count - 1
            bound(values(i).Key) = values(i).Value
        Next
        Execute(w, db, CStr(values(0).Value), bound, True)
    End Sub

    ''' <summary>Reads one parameter's TYPE_INFO and value.</summary>
    Function ReadValue(ByVal r As BinaryReader) As Object
        Dim type As Byte = r.ReadByte()
        Select Case type
            Case &H26, &H6D, &H6F, &H68 ' INTN, FLTN, DATETIMN, BITN
                r.ReadByte()
                Dim length As Integer = r.ReadByte()
                If length = 0 Then Return DBNull.Value
                Select Case type
                    Case &H26
                        Select Case length
                            Case 1 : Return CLng(r.ReadByte())
                            Case 2 : Return CLng(r.ReadInt16())
                            Case 4 : Return CLng(r.ReadInt32())
                            Case Else : Return r.ReadInt64()
                        End Select
                    Case &H6D
                        Return If(length = 4, CDbl(r.ReadSingle()), r.ReadDouble())
                    Case &H6F
                        Dim moment As DateTime
                        If length = 4 Then
                            moment = New DateTime(1900, 1, 1).AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16())
                        Else
                            moment = New DateTime(1900, 1, 1).AddDays(r.ReadInt32()).AddMilliseconds(r.ReadUInt32() * 10.0 / 3)
                        End If
                        Return moment.ToString("yyyy-MM-dd HH:mm:ss")
                    Case Else
                        Return r.ReadByte() <> 0
                End Select
            Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR, NCHAR, VARCHAR, CHAR
                r.ReadUInt16()
                r.ReadBytes(5)
                Dim length As Integer = r.ReadUInt16()
                If length = &HFFFF Then Return DBNull.Value
                Dim text As Byte() = r.ReadBytes(length)
                Return If(type = &HE7 OrElse type = &HEF, Encoding.Unicode.GetString(text), Encoding.Latin1.GetString(text))
            Case Else
                ' Parameter types other than these, such as decimal, money, binary or
                ' uniqueidentifier, are refused here, while SQL Server accepts them.
                Throw New InvalidDataException("parameter type " & type & " is not served")
        End Select
    End Function

    ''' <summary>
    ''' Runs one statement in SQLite and writes its rows or its count. SQL Server's SELECT TOP n is
    ''' the one piece of T-SQL the program sends that SQLite lacks: it becomes LIMIT n.
    ''' </summary>
    Sub Execute(ByVal w As BinaryWriter, ByVal db As SqliteConnection, ByVal sql As String, ByVal values As Dictionary(Of String, Object), ByVal inproc As Boolean)
        ' Only a TOP with a plain number at the very start of the statement is rewritten; TOP (n)
        ' or a TOP inside a subquery reaches SQLite unchanged.
        Dim top As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
        If top.Success Then
            sql = "SELECT " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
        End If
        Dim donetoken As Byte = If(inproc, CByte(&HFF), CByte(&HFD))
        Dim result As New MemoryStream
        Dim rw As New BinaryWriter(result)
        Try
            SyncLock DbLock
                Using cmd As SqliteCommand = db.CreateCommand()
                    cmd.CommandText = sql
                    For Each value As KeyValuePair(Of String, Object) In values
                        cmd.Parameters.AddWithValue(value.Key, value.Value)
                    Next
                    Using reader As SqliteDataReader = cmd.ExecuteReader()
                        If reader.FieldCount > 0 Then
                            WriteRows(rw, reader, donetoken)
                        Else
                            Done(rw, donetoken, &H10, 0, reader.RecordsAffected)
                        End If
                    End Using
                End Using
            End SyncLock
            w.Write(result.ToArray())
        Catch ex As SqliteException
            ' SQLite's message goes out as error 50000, severity 16, not under SQL Server's own
            ' error numbers.
            ErrorToken(w, ex.Message)
            Done(w, donetoken, 2, 0, 0)
        End Try
        If inproc Then
            w.Write(CByte(&H79))
            w.Write(0)
            Done(w, &HFE, 0, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Column types and sizes follow the declared types: int (smallint 2, tinyint 1, bigint 8
    ''' bytes), float, datetime, bit and text.
    ''' </summary>
    Function ColumnType(ByVal declared As String, ByRef size As Byte) As Byte
        ' A declared type matching none of these, such as numeric or decimal, is sent as nvarchar
        ' text, where SQL Server would send a numeric column.
        declared = If(declared, "").ToLowerInvariant()
        size = 8
        If declared.Contains("char") OrElse declared.Contains("text") Then Return &HE7
        If declared.Contains("int") Then
            size = If(declared = "smallint", CByte(2), If(declared = "tinyint", CByte(1), If(declared = "bigint", CByte(8), CByte(4))))
            Return &H26
        End If
        If declared.Contains("float") OrElse declared.Contains("real") OrElse declared.Contains("double") Then Return &H6D
        If declared.Contains("date") Then Return &H6F
        size = 1
        If declared = "bit" Then Return &H68
        Return &HE7
    End Function

    Sub WriteRows(ByVal w As BinaryWriter, ByVal reader As SqliteDataReader, ByVal donetoken As Byte)
        Dim count As Integer = reader.FieldCount
        Dim types(count - 1) As Byte
        Dim sizes(count - 1) As Byte
        Dim fetched As Boolean = reader.Read()
        w.Write(CByte(&H81))
        w.Write(CUShort(count))
        For i As Integer = 0 To count - 1
            types(i) = ColumnType(reader.GetDataTypeName(i), sizes(i))
            w.Write(0)
            w.Write(CUShort(1))
            w.Write(types(i))
            If types(i) = &HE7 Then
                w.Write(CUShort(8000))
                w.Write(Collation)
            Else
                w.Write(sizes(i))
            End If
            BVarchar(w, reader.GetName(i))
        Next
        Dim rowcount As Long = 0
        While fetched
            w.Write(CByte(&HD1))
            For i As Integer = 0 To count - 1
                Dim isnull As Boolean = reader.IsDBNull(i)
                If types(i) = &HE7 Then
                    If isnull Then
                        w.Write(CUShort(&HFFFF))
                    Else
                        Dim text As Byte() = Encoding.Unicode.GetBytes(reader.GetString(i))
                        w.Write(CUShort(text.Length))
                        w.Write(text)
                    End If
                ElseIf isnull Then
                    w.Write(CByte(0))
                Else
                    w.Write(sizes(i))
                    Select Case types(i)
                        Case &H26
                            Dim number As Long = reader.GetInt64(i)
                            w.Write(BitConverter.GetBytes(number), 0, sizes(i))
                        Case &H6D
                            w.Write(reader.GetDouble(i))
                        Case &H6F
                            Dim moment As DateTime = reader.GetDateTime(i)
                            w.Write((moment.Date - New DateTime(1900, 1, 1)).Days)
                            w.Write(CUInt(Math.Round(moment.TimeOfDay.TotalMilliseconds * 0.3)))
                        Case Else
                            w.Write(CByte(If(reader.GetBoolean(i), 1, 0)))
                    End Select
                End If
            Next
            rowcount += 1
            fetched = reader.Read()
        End While
        Done(w, donetoken, &H10, &HC1, rowcount)
    End Sub

    Sub Done(ByVal w As BinaryWriter, ByVal token As Byte, ByVal status As Integer, ByVal command As Integer, ByVal rows As Long)
        w.Write(token)
        w.Write(CUShort(status))
        w.Write(CUShort(command))
        w.Write(rows)
    End Sub

    Sub ErrorToken(ByVal w As BinaryWriter, ByVal message As String)
        Dim text As Byte() = Encoding.Unicode.GetBytes(message)
        Dim server As Byte() = Encoding.Unicode.GetBytes("TdsStandIn")
        w.Write(CByte(&HAA))
        w.Write(CUShort(4 + 1 + 1 + 2 + text.Length + 1 + server.Length + 1 + 4))
        w.Write(50000)
        w.Write(CByte(1))
        w.Write(CByte(16))
        w.Write(CUShort(message.Length))
        w.Write(text)
        w.Write(CByte(server.Length \ 2))
        w.Write(server)
        w.Write(CByte(0))
        w.Write(1)
    End Sub

    Sub EnvChange(ByVal w As BinaryWriter, ByVal type As Byte, ByVal newvalue As String, ByVal oldvalue As String)
        w.Write(CByte(&HE3))
        w.Write(CUShort(3 + 2 * (newvalue.Length + oldvalue.Length)))
        w.Write(type)
        BVarchar(w, newvalue)
        BVarchar(w, oldvalue)
    End Sub

    Sub BVarchar(ByVal w As BinaryWriter, ByVal text As String)
        w.Write(CByte(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub
End Module
