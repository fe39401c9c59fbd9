''' <summary>
''' Each job of the shown form, clicked through src/NTNETAPI.vb, the stand-in library and the
''' stand-in dongle server.
''' </summary>
Public Class NTNETFormTests
    Implements IClassFixture(Of DongleServerFixture), IDisposable

    ''' <summary>
    ''' The fixture is shared by every test in this class, so one server process and one 128-byte
    ''' dongle memory serve them all, while each test gets a new instance and so a new form.
    ''' </summary>
    Private ReadOnly server As DongleServerFixture
    Private ReadOnly form As New NTNETForm()

    Public Sub New(ByVal server As DongleServerFixture)
        Me.server = server
        form.Show()
        Box("txtPort").Text = CStr(server.Port)
        Box("txtNTCode").Text = DongleServerFixture.NTCode
        Box("txtpwd").Text = DongleServerFixture.Password
    End Sub

    ''' <summary>
    ''' The server handles one connection at a time, so each test disconnects before the next test's
    ''' form connects, even if this test never connected.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Click("btnDisConnect")
        form.Close()
    End Sub

    Private Function Box(ByVal name As String) As Control
        ' Only direct children of the form are found by name, so each box and button must sit on
        ' the form itself.
        Return form.Controls(name)
    End Function

    Private Function Log() As ListBox.ObjectCollection
        Return CType(Box("listBox1"), ListBox).Items
    End Function

    ''' <summary>Clicks the buttons in turn and returns the log's last line, if any.</summary>
    Private Function Click(ByVal ParamArray buttons As String()) As String
        For Each name As String In buttons
            CType(Box(name), Button).PerformClick()
        Next
        ' Only the line logged after the last click is returned, so the lines from earlier clicks
        ' in a chain go unchecked.
        Return CStr(Log().Cast(Of Object)().LastOrDefault())
    End Function

    ''' <summary>Types the text into the emptied box key by key, as a user does.</summary>
    Private Sub TypeInto(ByVal name As String, ByVal text As String)
        Dim textBox As TextBox = CType(Box(name), TextBox)
        textBox.Clear()
        For Each key As Char In text
            ' WndProc is protected, so it is called through reflection. Sending each character as
            ' a WM_CHAR message (&H102) makes the box apply its own typing rules, such as
            ' MaxLength, which an assignment to Text skips.
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(textBox, {Message.Create(textBox.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)})
        Next
    End Sub

    <Fact>
    Public Sub NetInitConnects()
        Assert.Equal("成功连接服务器", Click("btnNetConnect"))
    End Sub

    <Fact>
    Public Sub NetInitTakesAFullHostName()
        ' The host is typed rather than assigned, so a length limit on the box would cut it short
        ' and fail the comparison.
        TypeInto("txtHost", "dongle-server.example.com")
        Assert.Equal("dongle-server.example.com", Box("txtHost").Text)
    End Sub

    <Fact>
    Public Sub FindFindsTheDongle()
        Assert.Equal("查询到加密锁", Click("btnNetConnect", "btnNetFind"))
    End Sub

    <Fact>
    Public Sub GetGUIDShowsTheHardwareID()
        Assert.Equal("获取硬件唯一ID成功 GUID", Click("btnNetConnect", "btnNetFind", "btnGetGUID"))
        ' The fixture took this ID from the server's first console line, and the server makes a
        ' new one at each start.
        Assert.Equal(server.HardwareID, Box("txtGUID").Text)
    End Sub

    <Fact>
    Public Sub LoginLogsIn()
        Assert.Equal("登录加密锁成功!", Click("btnNetConnect", "btnNetFind", "btnLogin"))
    End Sub

    <Fact>
    Public Sub ReadGivesBackWhatWriteStored()
        ' Memory keeps whatever an earlier test wrote, so this test writes before it reads instead
        ' of expecting fixed contents.
        Box("txtWrite").Text = "stored by a test"
        Assert.StartsWith("写内存区成功!", Click("btnNetConnect", "btnNetFind", "btnLogin", "btnWrite"))
        Assert.StartsWith("读取存储区数据成功!", Click("btnRead"))
        Assert.Equal("stored by a test", Box("txtRead").Text)
    End Sub

    <Fact>
    Public Sub WriteStoresTextBeyondTheMemoryAndNonASCIIText()
        ' The server refuses any write where start + count exceeds 128, so 200 characters succeed
        ' only if the form cuts them to the first 128, which the read then returns.
        Box("txtWrite").Text = StrDup(200, "x")
        Assert.StartsWith("写内存区成功!", Click("btnNetConnect", "btnNetFind", "btnLogin", "btnWrite"))
        Click("btnRead")
        Assert.Equal(StrDup(128, "x"), Box("txtRead").Text)
        ' These four characters are not ASCII, so they read back unchanged only if the form uses
        ' the same encoding for writing and for reading.
        Box("txtWrite").Text = "写入数据"
        Assert.StartsWith("写内存区成功!", Click("btnWrite"))
        Click("btnRead")
        Assert.Equal("写入数据", Box("txtRead").Text)
    End Sub

    <Fact>
    Public Sub LogoutEndsTheLogin()
        Assert.Equal("加密锁登出!", Click("btnNetConnect", "btnNetFind", "btnLogin", "btnLogout"))
        ' The server answers READ after LOGOUT with its not-logged-in code, and the pattern
        ' accepts any non-zero code of either sign.
        Assert.Matches("^读取存储数据失败 错误码为:-?[1-9]\d*$", Click("btnRead"))
    End Sub

    <Fact>
    Public Sub DisConnectEndsTheConnection()
        Assert.Equal("成功断开服务器", Click("btnNetConnect", "btnDisConnect"))
        ' This message has a full-width colon, unlike the others.
        Assert.Matches("^未找到加密锁,错误码为：-?[1-9]\d*$", Click("btnNetFind"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheLog()
        Click("btnNetConnect", "btnClear")
        Assert.Equal(0, Log().Count)
    End Sub

    ' Failures: each logs the form's message with a non-zero code.

    <Fact>
    Public Sub NetInitFailsWhereNothingListens()
        ' The port has just been released, so nothing listens there and the connection is refused.
        Box("txtPort").Text = CStr(DongleServerFixture.FreePort())
        Assert.Matches("^连接服务器失败:-?[1-9]\d*$", Click("btnNetConnect"))
    End Sub

    <Fact>
    Public Sub FindFailsWithAWrongCode()
        Box("txtNTCode").Text = "WRONGCODE"
        ' The server compares the whole argument to its NT code, so the mismatch gives its
        ' not-found answer.
        Assert.Matches("^未找到加密锁,错误码为：-?[1-9]\d*$", Click("btnNetConnect", "btnNetFind"))
    End Sub

    <Fact>
    Public Sub LoginFailsWithAWrongPassword()
        Box("txtpwd").Text = "wrong-password"
        ' The dongle is found first, so the server answers with its wrong-password code rather
        ' than its no-dongle code.
        Assert.Matches("^登录加密锁失败 错误码为:-?[1-9]\d*$", Click("btnNetConnect", "btnNetFind", "btnLogin"))
    End Sub
End Class
