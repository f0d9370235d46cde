' Stand-in for SQL Server, which can't be had here. A small server that speaks as much of SQL Server's
' wire protocol (TDS 7.4, spec MS-TDS) as the site's SqlClient calls need, and hands each statement to
' SQLite (Mono.Data.Sqlite), which takes the page's [bracketed] names and @name parameters as they are.
' It answers the pre-login (no encryption) and the login (no password check), runs SQL batches and
' RPC sp_executesql calls with their parameters, and sends back result sets (every column as NVARCHAR),
' row counts and errors. One thread a connection, each with its own SQLite connection.
' Usage: mono SqlServer.exe DATABASE_FILE PORT (it listens on 127.0.0.1 only).
Module SqlServer

    Sub Main(ByVal Args As String())

        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(Args(1)))
        Listener.Start()
        Do
            Dim Client As New Connection(Listener.AcceptTcpClient(), Args(0))
            Dim Worker As New System.Threading.Thread(AddressOf Client.Serve)
            Worker.IsBackground = True
            Worker.Start()
        Loop

    End Sub

End Module


Class Connection

    ' Token types of a tabular result
    Const COLMETADATA As Byte = &H81, ROW As Byte = &HD1, RETURNSTATUS As Byte = &H79, ENVCHANGE As Byte = &HE3
    Const LOGINACK As Byte = &HAD, ERRORTOKEN As Byte = &HAA, DONE As Byte = &HFD, DONEPROC As Byte = &HFE, DONEINPROC As Byte = &HFF
    ' Status bits of a DONE token
    Const DONE_MORE As UShort = &H1, DONE_ERROR As UShort = &H2, DONE_COUNT As UShort = &H10, DONE_ATTN As UShort = &H20
    ' The collation sent with every NVARCHAR column (LCID 1033, case insensitive)
    Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private Client As TcpClient
    Private Stream As NetworkStream
    Private DatabaseFile As String
    Private Database As SqliteConnection
    Private PacketSize As Integer = 4096

    Sub New(ByVal Client As TcpClient, ByVal DatabaseFile As String)
        Me.Client = Client
        Me.Stream = Client.GetStream()
        Me.DatabaseFile = DatabaseFile
    End Sub

    Sub Serve()
        Try
            Dim Type As Byte
            Dim Message As Byte() = ReadMessage(Type)
            Do Until Message Is Nothing
                Select Case Type
                    Case &H12
                        PreLogin()
                    Case &H10
                        Login(Message)
                    Case &H1
                        Dim Headers As Integer = BitConverter.ToInt32(Message, 0)
                        Execute(System.Text.Encoding.Unicode.GetString(Message, Headers, Message.Length - Headers), New SqliteParameter() {}, False)
                    Case &H3
                        Rpc(Message)
                    Case &H6
                        Send(DoneToken(DONE, DONE_ATTN, 0))
                    Case Else
                        Send(ErrorTokens("Message type " & Type & " is not supported", DONE))
                End Select
                Message = ReadMessage(Type)
            Loop
        Catch ex As IOException
        Finally
            If Database IsNot Nothing Then Database.Dispose()
            Client.Close()
        End Try
    End Sub

    ' A message: the payloads of its packets, up to the one marked end of message. Nothing once the client has gone.
    Function ReadMessage(ByRef Type As Byte) As Byte()
        Dim Message As New MemoryStream
        Dim Header(7) As Byte
        Do
            If Not ReadExactly(Header) Then Return Nothing
            Type = Header(0)
            Dim Payload(Header(2) * 256 + Header(3) - 9) As Byte
            If Not ReadExactly(Payload) Then Return Nothing
            Message.Write(Payload, 0, Payload.Length)
        Loop Until (Header(1) And 1) = 1
        Return Message.ToArray()
    End Function

    Function ReadExactly(ByVal Buffer As Byte()) As Boolean
        Dim Count As Integer = 0
        Do While Count < Buffer.Length
            Dim Read As Integer = Stream.Read(Buffer, Count, Buffer.Length - Count)
            If Read = 0 Then Return False
            Count += Read
        Loop
        Return True
    End Function

    ' A tabular result, split into packets of the size agreed at login
    Sub Send(ByVal Data As Byte())
        Dim Offset As Integer = 0
        Dim PacketID As Byte = 1
        Do
            Dim Size As Integer = Math.Min(PacketSize - 8, Data.Length - Offset)
            Dim Last As Boolean = Offset + Size = Data.Length
            Dim Header As Byte() = {&H4, If(Last, CByte(1), CByte(0)), CByte((Size + 8) >> 8), CByte((Size + 8) And &HFF), 0, 0, PacketID, 0}
            Stream.Write(Header, 0, 8)
            Stream.Write(Data, Offset, Size)
            Offset += Size
            PacketID = CByte((PacketID + 1) And &HFF)
            If Last Then Exit Do
        Loop
    End Sub

    Sub PreLogin()
        ' VERSION, ENCRYPTION (2: not supported, so no TLS), INSTOPT, MARS (off), then the terminator
        Dim Options As Byte()() = {New Byte() {16, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim Kinds As Byte() = {0, 1, 2, 4}
        Dim Data As New MemoryStream
        Dim Offset As Integer = Options.Length * 5 + 1
        For i As Integer = 0 To Options.Length - 1
            Data.Write(New Byte() {Kinds(i), 0, CByte(Offset), 0, CByte(Options(i).Length)}, 0, 5)
            Offset += Options(i).Length
        Next
        Data.WriteByte(&HFF)
        For Each Value As Byte() In Options
            Data.Write(Value, 0, Value.Length)
        Next
        Send(Data.ToArray())
    End Sub

    Sub Login(ByVal Message As Byte())
        PacketSize = BitConverter.ToInt32(Message, 8)
        Dim DatabaseName As String = System.Text.Encoding.Unicode.GetString(Message, BitConverter.ToUInt16(Message, 68), 2 * BitConverter.ToUInt16(Message, 70))
        Database = New SqliteConnection("Data Source=" & DatabaseFile)
        Database.Open()

        Dim Output As New BinaryWriter(New MemoryStream)
        Output.Write(Token(ENVCHANGE, Concat({1}, BVarChar(DatabaseName), BVarChar(""))))
        Output.Write(Token(ENVCHANGE, Concat({4}, BVarChar(CStr(PacketSize)), BVarChar(""))))
        Output.Write(Token(ENVCHANGE, Concat({7, CByte(Collation.Length)}, Collation, {0})))
        Output.Write(Token(LOGINACK, Concat({1, &H74, 0, 0, &H4}, BVarChar("SQL Server stand-in"), {16, 0, 0, 0})))
        Output.Write(DoneToken(DONE, 0, 0))
        Send(CType(Output.BaseStream, MemoryStream).ToArray())
    End Sub

    ' sp_executesql: the statement, its declarations, then the values, each bound to the SQLite statement by its name
    Sub Rpc(ByVal Message As Byte())
        Dim Reader As New BinaryReader(New MemoryStream(Message), System.Text.Encoding.Unicode)
        Try
            Reader.BaseStream.Position = Reader.ReadInt32()
            Dim NameLength As UShort = Reader.ReadUInt16()
            Dim Procedure As String = If(NameLength = &HFFFF, CStr(Reader.ReadUInt16()), New String(Reader.ReadChars(NameLength)))
            If Procedure <> "10" And LCase(Procedure) <> "sp_executesql" Then Throw New NotSupportedException("Procedure " & Procedure & " is not supported")
            Reader.ReadUInt16()

            Dim Values As New List(Of SqliteParameter)
            Do While Reader.BaseStream.Position < Reader.BaseStream.Length
                Dim Name As String = New String(Reader.ReadChars(Reader.ReadByte()))
                Reader.ReadByte()
                Values.Add(New SqliteParameter(Name, ReadValue(Reader)))
            Loop
            Execute(CStr(Values(0).Value), Values.Skip(2).ToArray(), True)
        Catch ex As Exception
            Send(ErrorTokens(ex.Message, DONEPROC))
        End Try
    End Sub

    ' A parameter's TYPE_INFO and value: NVARCHAR and NCHAR (also as MAX), INTN and BITN
    Function ReadValue(ByVal Reader As BinaryReader) As Object
        Dim Type As Byte = Reader.ReadByte()
        Select Case Type
            Case &HE7, &HEF
                Dim MaxLength As UShort = Reader.ReadUInt16()
                Reader.ReadBytes(5)
                If MaxLength <> &HFFFF
                    Dim Length As UShort = Reader.ReadUInt16()
                    If Length = &HFFFF Then Return DBNull.Value
                    Return System.Text.Encoding.Unicode.GetString(Reader.ReadBytes(Length))
                End If
                If Reader.ReadUInt64() = UInt64.MaxValue Then Return DBNull.Value
                Dim Text As New MemoryStream
                Dim Chunk As Integer = Reader.ReadInt32()
                Do While Chunk > 0
                    Text.Write(Reader.ReadBytes(Chunk), 0, Chunk)
                    Chunk = Reader.ReadInt32()
                Loop
                Return System.Text.Encoding.Unicode.GetString(Text.ToArray())
            Case &H26, &H68
                Reader.ReadByte()
                Dim Value As Byte() = Reader.ReadBytes(Reader.ReadByte())
                Select Case Value.Length
                    Case 0 : Return DBNull.Value
                    Case 1 : Return CLng(Value(0))
                    Case 2 : Return CLng(BitConverter.ToInt16(Value, 0))
                    Case 4 : Return CLng(BitConverter.ToInt32(Value, 0))
                    Case Else : Return BitConverter.ToInt64(Value, 0)
                End Select
            Case Else
                Throw New NotSupportedException("Parameter type 0x" & Hex(Type) & " is not supported")
        End Select
    End Function

    ' Runs the statements in SQLite: each result set as columns, rows and a DONE with its count; a statement
    ' without one gives the count of rows it changed. An RPC ends with its return status and a DONEPROC.
    Sub Execute(ByVal Sql As String, ByVal Values As SqliteParameter(), ByVal IsRpc As Boolean)
        Dim Output As New BinaryWriter(New MemoryStream, System.Text.Encoding.Unicode)
        Try
            Using Command As New SqliteCommand(Sql, Database)
                Command.Parameters.AddRange(Values)
                Using Reader As SqliteDataReader = Command.ExecuteReader()
                    Dim ResultSets As Integer = 0
                    Do
                        If Reader.FieldCount > 0
                            WriteResultSet(Output, Reader, If(IsRpc, DONEINPROC, DONE))
                            ResultSets += 1
                        End If
                    Loop While Reader.NextResult()
                    If IsRpc Then Output.Write(Concat({RETURNSTATUS}, BitConverter.GetBytes(0)))
                    If ResultSets = 0 And Reader.RecordsAffected >= 0
                        Output.Write(DoneToken(If(IsRpc, DONEPROC, DONE), DONE_COUNT, Reader.RecordsAffected))
                    Else
                        Output.Write(DoneToken(If(IsRpc, DONEPROC, DONE), 0, 0))
                    End If
                End Using
            End Using
            Send(CType(Output.BaseStream, MemoryStream).ToArray())
        Catch ex As Exception
            Send(ErrorTokens(ex.Message, If(IsRpc, DONEPROC, DONE)))
        End Try
    End Sub

    Sub WriteResultSet(ByVal Output As BinaryWriter, ByVal Reader As SqliteDataReader, ByVal DoneType As Byte)
        Output.Write(COLMETADATA)
        Output.Write(CUShort(Reader.FieldCount))
        For i As Integer = 0 To Reader.FieldCount - 1
            ' UserType, Flags (nullable), NVARCHAR(4000) with its collation, the column's name
            Output.Write(0)
            Output.Write(CUShort(1))
            Output.Write(CByte(&HE7))
            Output.Write(CUShort(8000))
            Output.Write(Collation)
            Output.Write(BVarChar(Reader.GetName(i)))
        Next

        Dim Rows As Long = 0
        Do While Reader.Read()
            Output.Write(ROW)
            For i As Integer = 0 To Reader.FieldCount - 1
                Dim Value As Object = Reader.GetValue(i)
                If IsDBNull(Value)
                    Output.Write(UShort.MaxValue)
                Else
                    If TypeOf Value Is DateTime Then Value = CDate(Value).ToString("yyyy-MM-dd HH:mm:ss")
                    Dim Text As Byte() = System.Text.Encoding.Unicode.GetBytes(Convert.ToString(Value, System.Globalization.CultureInfo.InvariantCulture))
                    Output.Write(CUShort(Text.Length))
                    Output.Write(Text)
                End If
            Next
            Rows += 1
        Loop
        Output.Write(DoneToken(DoneType, DONE_MORE Or DONE_COUNT, Rows))
    End Sub

    ' An error of severity 16, which SqlClient throws as a SqlException, and the DONE that ends the request
    Function ErrorTokens(ByVal Text As String, ByVal DoneType As Byte) As Byte()
        Dim Message As Byte() = System.Text.Encoding.Unicode.GetBytes(Text)
        Dim Body As Byte() = Concat(BitConverter.GetBytes(50000), {1, 16}, BitConverter.GetBytes(CUShort(Text.Length)), Message, BVarChar("SqlServer"), BVarChar(""), BitConverter.GetBytes(1))
        Return Concat(Token(ERRORTOKEN, Body), DoneToken(DoneType, DONE_ERROR, 0))
    End Function

    Function DoneToken(ByVal Type As Byte, ByVal Status As UShort, ByVal Count As Long) As Byte()
        Return Concat({Type}, BitConverter.GetBytes(Status), {0, 0}, BitConverter.GetBytes(Count))
    End Function

    ' A token with a 2-byte length before its body
    Function Token(ByVal Type As Byte, ByVal Body As Byte()) As Byte()
        Return Concat({Type}, BitConverter.GetBytes(CUShort(Body.Length)), Body)
    End Function

    ' A string of at most 255 characters with its length in a byte
    Function BVarChar(ByVal Text As String) As Byte()
        Return Concat({CByte(Text.Length)}, System.Text.Encoding.Unicode.GetBytes(Text))
    End Function

    Function Concat(ByVal ParamArray Parts As Byte()()) As Byte()
        Return Parts.SelectMany(Function(Part) Part).ToArray()
    End Function

End Class
