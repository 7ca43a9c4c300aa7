' Part of the SQL Server stand-in: one client connection speaking TDS 7.x in clear text (PRELOGIN answers
' "encryption not supported"), LOGIN7 (any login; its database picks the SQLite file), SQL batches and RPC
' sp_executesql, with results in int, bit, datetime, nvarchar(max) and varbinary(max) columns.
Public Class TdsSession
    Private ReadOnly Stream As NetworkStream
    Private Connection As SqliteConnection
    Private ReadOnly Output As New MemoryStream
    Private ReadOnly Writer As New BinaryWriter(Output, Encoding.Unicode)
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34} ' SQL_Latin1_General_CP1_CI_AS
    Private Shared ReadOnly Day0 As New Date(1900, 1, 1)

    Public Sub New(client As TcpClient)
        Stream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte
                Dim message = ReadMessage(type)
                If message Is Nothing Then Exit Do
                Select Case type
                    Case &H12 : Writer.Write(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2, 0, 0})
                    Case &H10 : Login(message)
                    Case &H1 : Execute(Encoding.Unicode.GetString(message, HeadersLength(message), message.Length - HeadersLength(message)), Nothing)
                    Case &H3 : Rpc(message)
                    Case Else : Done(&HFD, &H20, 0, 0) ' attention (a cancel), acknowledged
                End Select
                Send()
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        Finally
            Stream.Close()
            Connection?.Dispose()
        End Try
    End Sub

    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim message As New MemoryStream
        Do
            Dim header = ReadExact(8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            message.Write(ReadExact(header(2) * 256 + header(3) - 8))
            If (header(1) And 1) = 1 Then Return message.ToArray()
        Loop
    End Function

    Private Function ReadExact(count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done = 0
        While done < count
            Dim n = Stream.Read(buffer, done, count - done)
            If n = 0 Then Return Nothing
            done += n
        End While
        Return buffer
    End Function

    ' Sends what Writer holds as one reply, in packets of at most 4096 bytes.
    Private Sub Send()
        Dim data = Output.ToArray()
        Dim packet As Byte = 1
        For start = 0 To Math.Max(data.Length - 1, 0) Step 4088
            Dim size = Math.Min(4088, data.Length - start)
            Dim last = start + size >= data.Length
            Stream.Write(New Byte() {4, If(last, 1, 0), CByte((size + 8) >> 8), CByte((size + 8) And 255), 0, 0, packet, 0}, 0, 8)
            Stream.Write(data, start, size)
            packet = CByte((packet + 1) Mod 256)
        Next
        Output.SetLength(0)
    End Sub

    Private Sub Login(message As Byte())
        Dim database = Encoding.Unicode.GetString(message, BitConverter.ToUInt16(message, 68), BitConverter.ToUInt16(message, 70) * 2)
        Connection = TSql.Open(database)
        EnvChange(1, BVarChar(database), BVarChar("master"))
        EnvChange(7, New Byte() {5}.Concat(Collation).ToArray(), New Byte() {0})
        Dim name = BVarChar("SQL Server stand-in")
        Writer.Write(CByte(&HAD)) : Writer.Write(CUShort(1 + 4 + name.Length + 4)) : Writer.Write(CByte(1))
        Writer.Write(BitConverter.GetBytes(BitConverter.ToUInt32(message, 4)).Reverse().ToArray())
        Writer.Write(name) : Writer.Write(New Byte() {15, 0, 7, &HD0})
        Done(&HFD, 0, 0, 0)
    End Sub

    Private Sub EnvChange(type As Byte, newValue As Byte(), oldValue As Byte())
        Writer.Write(CByte(&HE3)) : Writer.Write(CUShort(1 + newValue.Length + oldValue.Length))
        Writer.Write(type) : Writer.Write(newValue) : Writer.Write(oldValue)
    End Sub

    Private Shared Function BVarChar(text As String) As Byte()
        Return New Byte() {CByte(text.Length)}.Concat(Encoding.Unicode.GetBytes(text)).ToArray()
    End Function

    Private Shared Function HeadersLength(message As Byte()) As Integer
        Return BitConverter.ToInt32(message, 0)
    End Function

    ' RPC: only sp_executesql (procedure 10 or by name): statement, declarations, then the named values.
    Private Sub Rpc(message As Byte())
        Dim position = HeadersLength(message)
        Dim nameLength = BitConverter.ToUInt16(message, position)
        position += If(nameLength = &HFFFF, 4, 2 + nameLength * 2) + 2
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While position < message.Length
            Dim name = Encoding.Unicode.GetString(message, position + 1, message(position) * 2)
            position += 2 + message(position) * 2
            values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(message, position)))
        End While
        ' Any procedure, named or by id, runs here as sp_executesql: the first value is taken as
        ' the statement and the second, the declarations, is skipped, so parameters get only the
        ' types sent with them. SQL Server runs the procedure it is given and types parameters by
        ' those declarations.
        Execute(CStr(values(0).Value), values.Skip(2))
    End Sub

    ' Reads one parameter's TYPE_INFO and value: nvarchar and varbinary of any length (PLP for (max)), int,
    ' bit, datetime.
    Private Shared Function ReadValue(message As Byte(), ByRef position As Integer) As Object
        Dim type = message(position)
        position += 1
        If type = &HE7 OrElse type = &HA5 Then
            Dim maxLength = BitConverter.ToUInt16(message, position)
            position += If(type = &HA5, 2, 7)
            Dim data As New MemoryStream
            If maxLength = &HFFFF Then
                If BitConverter.ToUInt64(message, position) = ULong.MaxValue Then position += 8 : Return DBNull.Value
                position += 8
                Do
                    Dim chunk = BitConverter.ToInt32(message, position)
                    data.Write(message, position + 4, chunk)
                    position += 4 + chunk
                    If chunk = 0 Then Exit Do
                Loop
            Else
                Dim length = BitConverter.ToUInt16(message, position)
                position += 2
                If length = &HFFFF Then Return DBNull.Value
                data.Write(message, position, length)
                position += length
            End If
            If type = &HA5 Then Return data.ToArray()
            Return Encoding.Unicode.GetString(data.ToArray())
        End If
        Dim size = message(position + 1)
        position += 2 + size
        If size = 0 Then Return DBNull.Value
        Dim at = position - size
        Select Case type
            Case &H26 : Return If(size = 4, BitConverter.ToInt32(message, at), BitConverter.ToInt64(message, at))
            Case &H68 : Return message(at)
            Case &H6F : Return Day0.AddDays(BitConverter.ToInt32(message, at)).AddMilliseconds(BitConverter.ToUInt32(message, at + 4) * 10 / 3).ToString("yyyy-MM-dd HH:mm:ss.fff")
        End Select
        Throw New NotSupportedException("parameter type 0x" & type.ToString("X2"))
    End Function

    ' Runs the statements and writes their result sets, row counts or SQLite's error message.
    Private Sub Execute(sql As String, values As IEnumerable(Of KeyValuePair(Of String, Object)))
        Dim status As UShort = 0, count As Long = 0
        Try
            Using cmd As New SqliteCommand(TSql.Translate(sql), Connection)
                For Each value In If(values, {})
                    cmd.Parameters.AddWithValue(value.Key, value.Value)
                Next
                Using reader = cmd.ExecuteReader()
                    Do
                        If reader.FieldCount > 0 Then Done(If(values Is Nothing, &HFD, &HFF), &H11, &HC1, WriteResult(reader))
                    Loop While reader.NextResult()
                    If reader.RecordsAffected >= 0 Then status = &H10 : count = reader.RecordsAffected
                End Using
            End Using
        Catch ex As Exception
            Dim text = Encoding.Unicode.GetBytes(ex.Message)
            Writer.Write(CByte(&HAA)) : Writer.Write(CUShort(4 + 1 + 1 + 2 + text.Length + 1 + 1 + 4))
            Writer.Write(50000) : Writer.Write(CByte(1)) : Writer.Write(CByte(16))
            Writer.Write(CUShort(text.Length \ 2)) : Writer.Write(text) : Writer.Write(CByte(0)) : Writer.Write(CByte(0)) : Writer.Write(1)
            status = 2
        End Try
        If values Is Nothing Then
            Done(&HFD, status, 0, count)
        Else
            Writer.Write(CByte(&H79)) : Writer.Write(0)
            Done(&HFE, status, 0, count)
        End If
    End Sub

    Private Sub Done(token As Byte, status As UShort, command As UShort, count As Long)
        Writer.Write(token) : Writer.Write(status) : Writer.Write(command) : Writer.Write(count)
    End Sub

    ' Column types come from the declared type: bit, int, datetime, varbinary(max), else nvarchar(max).
    Private Function WriteResult(reader As SqliteDataReader) As Long
        Dim types(reader.FieldCount - 1) As Byte
        Writer.Write(CByte(&H81)) : Writer.Write(CUShort(reader.FieldCount))
        For i = 0 To reader.FieldCount - 1
            Dim declared = reader.GetDataTypeName(i).ToUpperInvariant()
            ' Any other declared type, float and decimal included, goes out as nvarchar(max) text.
            ' SQL Server sends each column in its own type.
            types(i) = If(declared.Contains("BIT"), &H68, If(declared.Contains("INT"), &H26, If(declared.Contains("DATE"), &H6F,
                       If(declared.Contains("BLOB") OrElse declared.Contains("BINARY"), &HA5, &HE7))))
            Writer.Write(0) : Writer.Write(CUShort(1)) : Writer.Write(types(i))
            Select Case types(i)
                Case &H68 : Writer.Write(CByte(1))
                ' Every column whose declared type holds INT, bigint included, is described and
                ' sent as a 4-byte int. SQL Server sends bigint columns with 8 bytes.
                Case &H26 : Writer.Write(CByte(4))
                Case &H6F : Writer.Write(CByte(8))
                Case &HA5 : Writer.Write(UShort.MaxValue)
                Case &HE7 : Writer.Write(UShort.MaxValue) : Writer.Write(Collation)
            End Select
            Writer.Write(BVarChar(reader.GetName(i)))
        Next
        Dim rows As Long = 0
        While reader.Read()
            rows += 1
            Writer.Write(CByte(&HD1))
            For i = 0 To reader.FieldCount - 1
                Dim value = reader.GetValue(i)
                If types(i) = &HE7 OrElse types(i) = &HA5 Then
                    If IsDBNull(value) Then Writer.Write(ULong.MaxValue) : Continue For
                    Dim data = If(types(i) = &HA5, CType(value, Byte()), Encoding.Unicode.GetBytes(Convert.ToString(value, CultureInfo.InvariantCulture)))
                    Writer.Write(CLng(data.Length))
                    If data.Length > 0 Then Writer.Write(data.Length) : Writer.Write(data)
                    Writer.Write(0)
                ElseIf IsDBNull(value) Then
                    Writer.Write(CByte(0))
                Else
                    Select Case types(i)
                        Case &H68 : Writer.Write(CByte(1)) : Writer.Write(CByte(If(Convert.ToInt64(value) <> 0, 1, 0)))
                        Case &H26 : Writer.Write(CByte(4)) : Writer.Write(Convert.ToInt32(value))
                        Case &H6F
                            Dim time = Date.Parse(CStr(value), CultureInfo.InvariantCulture)
                            Writer.Write(CByte(8)) : Writer.Write(CInt((time.Date - Day0).TotalDays)) : Writer.Write(CUInt(time.TimeOfDay.TotalMilliseconds * 3 / 10))
                    End Select
                End If
            Next
        End While
        Return rows
    End Function
End Class
