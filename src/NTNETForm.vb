Public Class NTNETForm

    ''' <summary>
    ''' Shared by every handler, so it holds only the most recent call's result.
    ''' </summary>
    Private Rtn As Long
    ''' <summary>
    ''' Holds whichever text the latest handler decoded or read from a box.
    ''' </summary>
    Private sStr As String
    ''' <summary>
    ''' Loop counter for the copy in btnWrite_Click.
    ''' </summary>
    Private I As Long

    Private Sub btnNetConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNetConnect.Click
        Dim strHostIP As String
        Dim lPort As Integer
        strHostIP = txtHost.Text
        ' A port that isn't an integer is logged and the connect call is never made.
        If Not Integer.TryParse(txtPort.Text, lPort) Then
            listBox1.Items.Add("端口号无效:" & txtPort.Text)
            Return
        End If
        Rtn = NTNETAPI.NTNetConnect(strHostIP, lPort)
        If 0 <> Rtn Then
            listBox1.Items.Add("连接服务器失败:" & Rtn.ToString())
            Return
        End If
        listBox1.Items.Add("成功连接服务器")
    End Sub

    Private Sub btnNetFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNetFind.Click
        Dim strNtCode As String
        strNtCode = txtNTCode.Text
        Rtn = NTNETAPI.NTNetFind(strNtCode)
        If 0 <> Rtn Then
            listBox1.Items.Add("未找到加密锁,错误码为：" & Rtn.ToString())
            Return
        End If
        listBox1.Items.Add("查询到加密锁")
    End Sub

    Private Sub btnGetGUID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetGUID.Click
        ' Upper bound 32 gives a 33-byte array.
        Dim bHardID(32) As Byte
        ' The buffer is handed over through its first element.
        Rtn = NTNETAPI.NTNetGetHardwareID(bHardID(0))
        If 0 <> Rtn Then
            listBox1.Items.Add("读取硬件ID失败 错误码:" & Rtn.ToString())
            Return
        End If
        sStr = ConvertByteArrayToString(bHardID)
        listBox1.Items.Add("获取硬件唯一ID成功 GUID")
        txtGUID.Text = sStr
    End Sub

    Private Sub btnCheckLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Dim sLoginPass As String
        sLoginPass = txtpwd.Text
        Rtn = NTNETAPI.NTNetLogin(sLoginPass)
        If 0 <> Rtn Then
            listBox1.Items.Add("登录加密锁失败 错误码为:" & Rtn.ToString())
            Return
        End If
        listBox1.Items.Add("登录加密锁成功!")
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim lStart As Long
        Dim lCount As Long
        ' In VB the bound 128 is the upper index, so this buffer holds 129 bytes, indices 0 to
        ' 128.
        Dim bRdBuf(128) As Byte
        ' CLng raises an exception for text that is not a number, so these fields get no TryParse
        ' check like the port.
        lStart = CLng(txtRstart.Text)
        lCount = CLng(txtRlength.Text)
        Rtn = NTNETAPI.NTNetRead(lStart, lCount, bRdBuf(0))
        If 0 <> Rtn Then
            listBox1.Items.Add("读取存储数据失败 错误码为:" & Rtn.ToString())
            Return
        End If
        sStr = ConvertByteArrayToString(bRdBuf)
        listBox1.Items.Add("读取存储区数据成功! 数据为：" + sStr)
        txtRead.Text = sStr
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim lStart As Long
        Dim lCount As Long
        ' Starts as 129 zero bytes, so any bytes the text doesn't fill are sent as zeros.
        Dim bWrBuf(128) As Byte
        lStart = CLng(txtWstart.Text)
        lCount = CLng(txtWlength.Text)
        sStr = txtWrite.Text

        Dim bText As Byte() = System.Text.Encoding.UTF8.GetBytes(sStr)
        ' Copies at most 129 bytes. For example, "abc" fills indices 0 to 2, and text of 200 UTF-8
        ' bytes keeps only its first 129.
        For I = 1 To Math.Min(bText.Length, bWrBuf.Length)
            bWrBuf(I - 1) = bText(I - 1)
        Next I

        ' lCount is passed as typed and is not tied to the text's byte length.
        Rtn = NTNETAPI.NTNetWrite(lStart, lCount, bWrBuf(0))
        If 0 <> Rtn Then
            listBox1.Items.Add("写入内存区数据失败 错误码为:" & Rtn.ToString())
            Return
        End If
        ' Echoes the local buffer, not data read back from the lock.
        sStr = ConvertByteArrayToString(bWrBuf)
        listBox1.Items.Add("写内存区成功! 写入数据为：" + sStr)
    End Sub

    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogout.Click
        Rtn = NTNETAPI.NTNetLogout()
        If 0 <> Rtn Then
            listBox1.Items.Add("加密锁登出失败 错误码为:" & Rtn.ToString())
            Return
        End If
        listBox1.Items.Add("加密锁登出!")
    End Sub

    Private Sub btnDisConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisConnect.Click
        Rtn = NTNETAPI.NTNetDisConnect()
        If 0 <> Rtn Then
            listBox1.Items.Add("断开服务器失败:" & Rtn.ToString())
            Return
        End If
        listBox1.Items.Add("成功断开服务器")
    End Sub

    ''' <summary>
    ''' Only trailing zeros go. Bytes 41 00 42 00 00 decode to "A", a null character, then "B".
    ''' </summary>
    Private Function ConvertByteArrayToString(ByVal byteArray As Byte()) As String
        ' The whole buffer is decoded; its unused zero bytes at the end are trimmed.
        Return System.Text.Encoding.UTF8.GetString(byteArray).TrimEnd(ChrW(0))
    End Function

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Clears only the log. Connection and login state are untouched.
        listBox1.Items.Clear()
    End Sub
End Class
