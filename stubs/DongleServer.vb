''' <summary>
''' Stand-in for the network dongle server, with one dongle attached, for the stand-in client
''' library (ntnetapi.c). It answers each request line with a line of its code, 0 for success,
''' and any data; memory travels in hex. Usage: DongleServer.exe port ntCode password
''' </summary>
Module DongleServer
    Private Const NotFound As Integer = 1, NoDongle As Integer = 2, WrongPassword As Integer = 3
    Private Const NotLoggedIn As Integer = 4, OutOfRange As Integer = 5, UnknownRequest As Integer = 6

    Private ReadOnly HardwareID As String = Guid.NewGuid().ToString("N").ToUpper()
    Private ReadOnly Memory(127) As Byte

    Sub Main(ByVal args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & args(0) & ", hardware ID " & HardwareID)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Serve(client.GetStream(), args(1), args(2))
            End Using
        Loop
    End Sub

    Private Sub Serve(ByVal stream As Stream, ByVal ntCode As String, ByVal password As String)
        Dim reader As New StreamReader(stream)
        Dim writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbLf}
        Dim found, loggedIn As Boolean
        Dim request As String = reader.ReadLine()
        Do While request IsNot Nothing
            Console.WriteLine("> " & request)
            Dim words As String() = request.Split(" "c)
            Dim argument As String = Mid(request, Len(words(0)) + 2)
            Dim answer As String = "0"
            Select Case words(0)
                Case "FIND"
                    found = argument = ntCode
                    If Not found Then answer = CStr(NotFound)
                Case "HWID"
                    answer = If(found, "0 " & HardwareID, CStr(NoDongle))
                Case "LOGIN"
                    loggedIn = found AndAlso argument = password
                    If Not loggedIn Then answer = CStr(If(found, WrongPassword, NoDongle))
                Case "LOGOUT"
                    loggedIn = False
                Case "READ", "WRITE"
                    Dim start As Integer = CInt(words(1)), count As Integer = CInt(words(2))
                    If Not loggedIn Then
                        answer = CStr(NotLoggedIn)
                    ElseIf start < 0 OrElse count < 0 OrElse start + count > Memory.Length Then
                        answer = CStr(OutOfRange)
                    ElseIf words(0) = "READ" Then
                        answer = "0 " & BitConverter.ToString(Memory, start, count).Replace("-", "")
                    Else
                        For i As Integer = 0 To count - 1
                            Memory(start + i) = Convert.ToByte(Mid(words(3), 2 * i + 1, 2), 16)
                        Next
                    End If
                Case Else
                    answer = CStr(UnknownRequest)
            End Select
            Console.WriteLine("< " & answer)
            writer.WriteLine(answer)
            request = reader.ReadLine()
        Loop
    End Sub
End Module
