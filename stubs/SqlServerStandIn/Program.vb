' SqlServerStandIn: a stand-in for SQL Server, for the Back end programs (002 and 004) on this
' machine. It is not SQL Server. It speaks the part of TDS 7.4 that Mono's SqlClient uses:
' PRELOGIN (no encryption), LOGIN7 (any SQL login is accepted; the Initial Catalog names the
' database), SQL batches and sp_executesql RPC calls with int and nvarchar parameters. The SQL
' itself is handed on to SQLite: each database is the file <catalog>.db in the data folder, made
' on first use from the T-SQL schema script <catalog>.sql in that folder.
' Start: mono SqlServerStandIn.exe <port> <data folder>   (it listens on 127.0.0.1 only)
Module Program

    Sub Main(ByVal args() As String)
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: SqlServerStandIn <port> <data folder>")
            Environment.Exit(2)
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & args(0))
        Do
            Dim session As New TdsSession(listener.AcceptTcpClient(), Path.GetFullPath(args(1)))
            Dim worker As New Thread(AddressOf session.Run)
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

End Module

' One client connection: reads TDS messages, answers each with a tabular result.
Friend Class TdsSession

    Private Const PacketSize As Integer = 4096
    Private Const DoneMore As Integer = &H1, DoneError As Integer = &H2, DoneCount As Integer = &H10
    ' Latin1_General_CI_AS: LCID 0x0409, flags 0xD0, sort id 0x34.
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly CreateLock As New Object

    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly dataFolder As String
    Private database As SqliteConnection
    Private packetId As Byte

    Public Sub New(ByVal client As TcpClient, ByVal dataFolder As String)
        Me.client = client
        Me.stream = client.GetStream()
        Me.dataFolder = dataFolder
    End Sub

    Public Sub Run()
        Try
            Dim type As Byte
            Dim payload As Byte() = Nothing
            While ReadMessage(type, payload)
                Dim w As New BinaryWriter(New MemoryStream())
                Try
                    Select Case type
                        Case &H12 : WritePrelogin(w)
                        Case &H10 : Login(w, payload)
                        Case &H1 : Batch(w, payload)
                        Case &H3 : Rpc(w, payload)
                        Case &H6 : WriteDone(w, &HFD, &H20, 0, 0) ' attention: acknowledged
                        Case Else : Throw New NotSupportedException("The stand-in takes no TDS message of type " & type & ".")
                    End Select
                Catch ex As Exception
                    w = New BinaryWriter(New MemoryStream())
                    WriteError(w, ex.Message)
                    WriteDone(w, &HFD, DoneError, 0, 0)
                End Try
                Send(CType(w.BaseStream, MemoryStream).ToArray())
            End While
        Catch ex As IOException
        Finally
            If database IsNot Nothing Then database.Dispose()
            client.Close()
        End Try
    End Sub

    Private Function ReadMessage(ByRef type As Byte, ByRef payload As Byte()) As Boolean
        Dim message As New MemoryStream()
        Do
            Dim header As Byte() = ReadExactly(8)
            If header Is Nothing Then Return False
            type = header(0)
            Dim body As Byte() = ReadExactly(((CInt(header(2)) << 8) Or header(3)) - 8)
            If body Is Nothing Then Return False
            message.Write(body, 0, body.Length)
            If (header(1) And 1) <> 0 Then Exit Do ' end of message
        Loop
        payload = message.ToArray()
        Return True
    End Function

    Private Function ReadExactly(ByVal count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        While done < count
            Dim read As Integer = stream.Read(buffer, done, count - done)
            If read = 0 Then Return Nothing
            done += read
        End While
        Return buffer
    End Function

    Private Sub Send(ByVal payload As Byte())
        Dim offset As Integer = 0
        Do
            Dim size As Integer = Math.Min(PacketSize - 8, payload.Length - offset)
            Dim last As Boolean = offset + size = payload.Length
            Dim header As Byte() = {4, CByte(If(last, 1, 0)), CByte((size + 8) >> 8), CByte((size + 8) And &HFF), 0, 0, packetId, 0}
            packetId = CByte((packetId + 1) And &HFF)
            stream.Write(header, 0, header.Length)
            stream.Write(payload, offset, size)
            offset += size
        Loop Until offset = payload.Length
    End Sub

    ' PRELOGIN answer: VERSION, ENCRYPTION (2: not supported), INSTOPT, THREADID and MARS.
    Private Shared Sub WritePrelogin(ByVal w As BinaryWriter)
        Dim lengths As Integer() = {6, 1, 1, 4, 1}
        Dim offset As Integer = lengths.Length * 5 + 1
        For option_ As Integer = 0 To lengths.Length - 1
            w.Write(New Byte() {CByte(option_), CByte(offset >> 8), CByte(offset And &HFF), 0, CByte(lengths(option_))})
            offset += lengths(option_)
        Next
        w.Write(CByte(&HFF))
        ' VERSION is always 11.0 and ENCRYPTION always 2, whatever the client asks, whereas SQL
        ' Server reports its own version and can encrypt.
        w.Write(New Byte() {11, 0, 0, 0, 0, 0, 2, 0, 0, 0, 0, 0, 0})
    End Sub

    Private Sub Login(ByVal w As BinaryWriter, ByVal payload As Byte())
        Dim catalog As String = Encoding.Unicode.GetString(payload, BitConverter.ToUInt16(payload, 68), 2 * BitConverter.ToUInt16(payload, 70))
        Try
            database = OpenDatabase(catalog)
        Catch ex As Exception
            WriteError(w, "Cannot open database """ & catalog & """ requested by the login. " & ex.Message, 4060)
            WriteDone(w, &HFD, DoneError, 0, 0)
            Return
        End Try
        WriteToken(w, &HE3, Sub(b)
                                b.Write(CByte(1))
                                WriteBVarchar(b, catalog)
                                WriteBVarchar(b, "master")
                            End Sub)
        WriteToken(w, &HE3, Sub(b)
                                b.Write(New Byte() {7, 5})
                                b.Write(Collation)
                                b.Write(CByte(0))
                            End Sub)
        WriteToken(w, &HAD, Sub(b)
                                b.Write(New Byte() {1, &H74, 0, 0, 4})
                                WriteBVarchar(b, "SqlServerStandIn")
                                b.Write(New Byte() {11, 0, 0, 0})
                            End Sub)
        WriteToken(w, &HE3, Sub(b)
                                b.Write(CByte(4))
                                ' Always reports 4096 as the packet size and ignores the size the
                                ' client asked for in LOGIN7; SQL Server uses the requested size.
                                WriteBVarchar(b, PacketSize.ToString())
                                WriteBVarchar(b, PacketSize.ToString())
                            End Sub)
        WriteDone(w, &HFD, 0, 0, 0)
    End Sub

    Private Function OpenDatabase(ByVal catalog As String) As SqliteConnection
        ' An empty catalog is refused here, whereas SQL Server connects a login that names no
        ' database to its default database.
        If catalog = "" OrElse catalog.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then Throw New ArgumentException("It names no database file.")
        Dim file As String = Path.Combine(dataFolder, catalog & ".db")
        SyncLock CreateLock
            If Not IO.File.Exists(file) Then
                Dim script As String = Path.Combine(dataFolder, catalog & ".sql")
                If Not IO.File.Exists(script) Then Throw New FileNotFoundException("There is neither " & catalog & ".db nor its schema script " & catalog & ".sql.")
                Try
                    Using connection As SqliteConnection = Connect(file)
                        For Each statement As String In Statements(IO.File.ReadAllText(script))
                            Using command As New SqliteCommand(statement, connection)
                                command.ExecuteNonQuery()
                            End Using
                        Next
                    End Using
                Catch
                    IO.File.Delete(file)
                    Throw
                End Try
            End If
        End SyncLock
        Return Connect(file)
    End Function

    Private Shared Function Connect(ByVal file As String) As SqliteConnection
        Dim connection As New SqliteConnection("Data Source=" & file & ";Version=3;Default Timeout=30")
        connection.Open()
        Return connection
    End Function

    Private Sub Batch(ByVal w As BinaryWriter, ByVal payload As Byte())
        Dim headers As Integer = BitConverter.ToInt32(payload, 0)
        Execute(w, Encoding.Unicode.GetString(payload, headers, payload.Length - headers), New List(Of KeyValuePair(Of String, Object)), False)
    End Sub

    Private Sub Rpc(ByVal w As BinaryWriter, ByVal payload As Byte())
        Dim r As New BinaryReader(New MemoryStream(payload))
        r.ReadBytes(r.ReadInt32() - 4)
        Dim nameLength As Integer = r.ReadUInt16()
        Dim isExecuteSql As Boolean
        If nameLength = &HFFFF Then
            isExecuteSql = r.ReadUInt16() = 10
        Else
            isExecuteSql = String.Equals(ReadChars(r, nameLength), "sp_executesql", StringComparison.OrdinalIgnoreCase)
        End If
        If Not isExecuteSql Then Throw New NotSupportedException("The stand-in runs no stored procedure but sp_executesql.")
        r.ReadUInt16() ' option flags
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While r.BaseStream.Position < r.BaseStream.Length
            Dim name As String = ReadChars(r, r.ReadByte())
            r.ReadByte() ' status flags
            values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(r)))
        End While
        ' sp_executesql takes the statement, then the declarations, then the declared parameters.
        Execute(w, CStr(values(0).Value), values.Skip(2).ToList(), True)
    End Sub

    Private Shared Function ReadChars(ByVal r As BinaryReader, ByVal count As Integer) As String
        Return Encoding.Unicode.GetString(r.ReadBytes(2 * count))
    End Function

    Private Shared Function ReadValue(ByVal r As BinaryReader) As Object
        Dim type As Byte = r.ReadByte()
        Select Case type
            Case &H26 ' INTN
                r.ReadByte()
                Select Case r.ReadByte()
                    Case 0 : Return DBNull.Value
                    Case 1 : Return CInt(r.ReadByte())
                    Case 2 : Return CInt(r.ReadInt16())
                    Case 4 : Return r.ReadInt32()
                    Case Else : Return r.ReadInt64()
                End Select
            Case &HE7 ' NVARCHAR
                r.ReadUInt16()
                r.ReadBytes(Collation.Length)
                Dim size As Integer = r.ReadUInt16()
                If size = &HFFFF Then Return DBNull.Value
                Return Encoding.Unicode.GetString(r.ReadBytes(size))
            Case Else
                Throw New NotSupportedException("The stand-in takes no parameter of TDS type 0x" & type.ToString("X2") & ".")
        End Select
    End Function

    ' Runs each statement on SQLite; a batch ends in DONE, an RPC in RETURNSTATUS and DONEPROC.
    Private Sub Execute(ByVal w As BinaryWriter, ByVal sql As String, ByVal parameters As List(Of KeyValuePair(Of String, Object)), ByVal inProcedure As Boolean)
        Dim doneToken As Byte = CByte(If(inProcedure, &HFF, &HFD))
        Try
            For Each statement As String In Statements(sql)
                Using command As New SqliteCommand(statement, database)
                    For Each parameter As KeyValuePair(Of String, Object) In parameters
                        command.Parameters.AddWithValue(parameter.Key, parameter.Value)
                    Next
                    Dim verb As String = Regex.Match(statement, "^\w+").Value.ToUpperInvariant()
                    If verb = "SELECT" Then
                        Using reader As SqliteDataReader = command.ExecuteReader()
                            WriteDone(w, doneToken, DoneMore Or DoneCount, &HC1, WriteResults(w, reader))
                        End Using
                    Else
                        Dim count As Integer = command.ExecuteNonQuery()
                        Dim dml As Integer = Array.IndexOf(New String() {"INSERT", "DELETE", "UPDATE"}, verb)
                        WriteDone(w, doneToken, If(dml >= 0, DoneMore Or DoneCount, DoneMore), If(dml >= 0, &HC3 + dml, 0), count)
                    End If
                End Using
            Next
        Catch ex As SqliteException
            WriteError(w, ex.Message)
            WriteDone(w, CByte(If(inProcedure, &HFE, &HFD)), DoneError, 0, 0)
            Return
        End Try
        If inProcedure Then
            w.Write(CByte(&H79))
            ' The return status is always 0.
            w.Write(0)
            WriteDone(w, &HFE, 0, 0, 0)
        Else
            WriteDone(w, &HFD, 0, 0, 0)
        End If
    End Sub

    ' COLMETADATA and ROW tokens: columns declared as some int go as int (bigint as bigint), the rest
    ' as nvarchar of their declared length.
    Private Shared Function WriteResults(ByVal w As BinaryWriter, ByVal reader As SqliteDataReader) As Integer
        Dim sizes(reader.FieldCount - 1) As Integer
        Dim integers(reader.FieldCount - 1) As Boolean
        w.Write(CByte(&H81))
        w.Write(CUShort(reader.FieldCount))
        For i As Integer = 0 To reader.FieldCount - 1
            Dim declared As String = reader.GetDataTypeName(i).ToLowerInvariant()
            ' Columns that are not integers, such as REAL ones, go to the client as nvarchar text;
            ' SQL Server sends each column in its own type.
            integers(i) = declared.Contains("int") OrElse (declared = "" AndAlso reader.GetFieldType(i) Is GetType(Long))
            w.Write(0UI) ' user type
            w.Write(CUShort(1)) ' flags: nullable
            If integers(i) Then
                sizes(i) = If(declared.Contains("int") AndAlso Not declared.Contains("bigint"), 4, 8)
                w.Write(New Byte() {&H26, CByte(sizes(i))})
            Else
                Dim length As Match = Regex.Match(declared, "\((\d+)\)")
                ' SQLite does not enforce declared lengths, so a longer value is stored and sent,
                ' whereas SQL Server refuses it when it is inserted.
                sizes(i) = If(length.Success, 2 * Integer.Parse(length.Groups(1).Value), 8000)
                w.Write(CByte(&HE7))
                w.Write(CUShort(sizes(i)))
                w.Write(Collation)
            End If
            WriteBVarchar(w, reader.GetName(i))
        Next
        Dim count As Integer = 0
        While reader.Read()
            w.Write(CByte(&HD1))
            For i As Integer = 0 To reader.FieldCount - 1
                Dim value As Object = reader.GetValue(i)
                If integers(i) Then
                    If value Is DBNull.Value Then
                        w.Write(CByte(0))
                    ElseIf sizes(i) = 4 Then
                        w.Write(CByte(4))
                        w.Write(Convert.ToInt32(value))
                    Else
                        w.Write(CByte(8))
                        w.Write(Convert.ToInt64(value))
                    End If
                ElseIf value Is DBNull.Value Then
                    w.Write(UShort.MaxValue)
                Else
                    Dim bytes As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
                    w.Write(CUShort(bytes.Length))
                    w.Write(bytes)
                End If
            Next
            count += 1
        End While
        Return count
    End Function

    Private Shared Sub WriteDone(ByVal w As BinaryWriter, ByVal token As Byte, ByVal status As Integer, ByVal command As Integer, ByVal count As Long)
        w.Write(token)
        w.Write(CUShort(status))
        w.Write(CUShort(command))
        w.Write(count)
    End Sub

    Private Shared Sub WriteError(ByVal w As BinaryWriter, ByVal message As String, Optional ByVal number As Integer = 50000)
        WriteToken(w, &HAA, Sub(b)
                                b.Write(number)
                                ' Every error gets number 50000, state 1 and class 16, apart from
                                ' the login failure's 4060; SQL Server gives each error its own
                                ' number and severity.
                                b.Write(New Byte() {1, 16}) ' state, class
                                b.Write(CUShort(message.Length))
                                b.Write(Encoding.Unicode.GetBytes(message))
                                WriteBVarchar(b, "SqlServerStandIn")
                                WriteBVarchar(b, "")
                                b.Write(1) ' line
                            End Sub)
    End Sub

    Private Shared Sub WriteToken(ByVal w As BinaryWriter, ByVal token As Byte, ByVal body As Action(Of BinaryWriter))
        Dim buffer As New MemoryStream()
        body(New BinaryWriter(buffer))
        w.Write(token)
        w.Write(CUShort(buffer.Length))
        w.Write(buffer.ToArray())
    End Sub

    Private Shared Sub WriteBVarchar(ByVal w As BinaryWriter, ByVal text As String)
        w.Write(CByte(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub

    ' The T-SQL that the programs and their schema scripts use and SQLite lacks, rewritten; then
    ' split into statements at semicolons outside quotes and brackets.
    Private Shared Function Statements(ByVal tsql As String) As List(Of String)
        ' Because SET NOCOUNT is removed, every DML statement reports its row count in DONE, even
        ' where SQL Server with NOCOUNT ON would leave the count out.
        Dim sql As String = Regex.Replace(tsql, "\bSET\s+NOCOUNT\s+(ON|OFF)\b", "", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "(\[dbo\]|\bdbo)\s*\.", "", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "\bSCOPE_IDENTITY\s*\(\s*\)", "last_insert_rowid()", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "\bint\s+IDENTITY\s*\(\s*1\s*,\s*1\s*\)((\s+NOT\s+NULL)?)\s+PRIMARY\s+KEY\b", "INTEGER$1 PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
        Dim result As New List(Of String)
        Dim start As Integer = 0
        Dim closing As Char = ChrW(0)
        For i As Integer = 0 To sql.Length
            If i = sql.Length OrElse (closing = ChrW(0) AndAlso sql(i) = ";"c) Then
                Dim statement As String = sql.Substring(start, i - start).Trim()
                If statement <> "" Then result.Add(statement)
                start = i + 1
            ElseIf closing <> ChrW(0) Then
                If sql(i) = closing Then closing = ChrW(0)
            ElseIf sql(i) = "'"c OrElse sql(i) = """"c Then
                closing = sql(i)
            ElseIf sql(i) = "["c Then
                closing = "]"c
            End If
        Next
        Return result
    End Function

End Class
