<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NTNETForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnClear = New System.Windows.Forms.Button
        Me.txtWrite = New System.Windows.Forms.TextBox
        Me.txtWlength = New System.Windows.Forms.TextBox
        Me.txtWstart = New System.Windows.Forms.TextBox
        Me.txtRead = New System.Windows.Forms.TextBox
        Me.txtRlength = New System.Windows.Forms.TextBox
        Me.txtRstart = New System.Windows.Forms.TextBox
        Me.txtpwd = New System.Windows.Forms.TextBox
        Me.txtGUID = New System.Windows.Forms.TextBox
        Me.txtNTCode = New System.Windows.Forms.TextBox
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtHost = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.listBox1 = New System.Windows.Forms.ListBox
        Me.btnDisConnect = New System.Windows.Forms.Button
        Me.btnLogout = New System.Windows.Forms.Button
        Me.btnWrite = New System.Windows.Forms.Button
        Me.btnRead = New System.Windows.Forms.Button
        Me.btnLogin = New System.Windows.Forms.Button
        Me.btnGetGUID = New System.Windows.Forms.Button
        Me.btnNetFind = New System.Windows.Forms.Button
        Me.btnNetConnect = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(374, 243)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 72
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtWrite
        '
        Me.txtWrite.Location = New System.Drawing.Point(235, 175)
        Me.txtWrite.Name = "txtWrite"
        Me.txtWrite.Size = New System.Drawing.Size(214, 21)
        Me.txtWrite.TabIndex = 71
        Me.txtWrite.Text = "12345678901234567890123456789012"
        '
        'txtWlength
        '
        Me.txtWlength.Location = New System.Drawing.Point(161, 175)
        Me.txtWlength.Name = "txtWlength"
        Me.txtWlength.ReadOnly = True
        Me.txtWlength.Size = New System.Drawing.Size(44, 21)
        Me.txtWlength.TabIndex = 70
        Me.txtWlength.Text = "128"
        '
        'txtWstart
        '
        Me.txtWstart.Location = New System.Drawing.Point(93, 175)
        Me.txtWstart.Name = "txtWstart"
        Me.txtWstart.ReadOnly = True
        Me.txtWstart.Size = New System.Drawing.Size(41, 21)
        Me.txtWstart.TabIndex = 69
        Me.txtWstart.Text = "0"
        '
        'txtRead
        '
        Me.txtRead.Location = New System.Drawing.Point(235, 139)
        Me.txtRead.Name = "txtRead"
        Me.txtRead.Size = New System.Drawing.Size(214, 21)
        Me.txtRead.TabIndex = 68
        '
        'txtRlength
        '
        Me.txtRlength.Location = New System.Drawing.Point(161, 139)
        Me.txtRlength.Name = "txtRlength"
        Me.txtRlength.ReadOnly = True
        Me.txtRlength.Size = New System.Drawing.Size(44, 21)
        Me.txtRlength.TabIndex = 67
        Me.txtRlength.Text = "128"
        '
        'txtRstart
        '
        Me.txtRstart.Location = New System.Drawing.Point(95, 139)
        Me.txtRstart.Name = "txtRstart"
        Me.txtRstart.ReadOnly = True
        Me.txtRstart.Size = New System.Drawing.Size(39, 21)
        Me.txtRstart.TabIndex = 66
        Me.txtRstart.Text = "0"
        '
        'txtpwd
        '
        Me.txtpwd.Location = New System.Drawing.Point(93, 101)
        Me.txtpwd.MaxLength = 32
        Me.txtpwd.Name = "txtpwd"
        Me.txtpwd.Size = New System.Drawing.Size(281, 21)
        Me.txtpwd.TabIndex = 65
        Me.txtpwd.Text = "YOUR_DONGLE_PASSWORD"
        '
        'txtGUID
        '
        Me.txtGUID.Location = New System.Drawing.Point(93, 70)
        Me.txtGUID.MaxLength = 32
        Me.txtGUID.Name = "txtGUID"
        Me.txtGUID.Size = New System.Drawing.Size(281, 21)
        Me.txtGUID.TabIndex = 64
        '
        'txtNTCode
        '
        Me.txtNTCode.Location = New System.Drawing.Point(95, 43)
        Me.txtNTCode.MaxLength = 32
        Me.txtNTCode.Name = "txtNTCode"
        Me.txtNTCode.Size = New System.Drawing.Size(279, 21)
        Me.txtNTCode.TabIndex = 63
        Me.txtNTCode.Text = "1234567890ABCDEF"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(332, 8)
        Me.txtPort.MaxLength = 5
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(42, 21)
        Me.txtPort.TabIndex = 62
        Me.txtPort.Text = "8125"
        '
        'txtHost
        '
        Me.txtHost.Location = New System.Drawing.Point(161, 8)
        Me.txtHost.MaxLength = 255
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(97, 21)
        Me.txtHost.TabIndex = 61
        Me.txtHost.Text = "127.0.0.1"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(266, 12)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(53, 12)
        Me.label2.TabIndex = 60
        Me.label2.Text = "端口号："
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(93, 17)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(65, 12)
        Me.label1.TabIndex = 59
        Me.label1.Text = "连接地址："
        '
        'listBox1
        '
        Me.listBox1.FormattingEnabled = True
        Me.listBox1.ItemHeight = 12
        Me.listBox1.Location = New System.Drawing.Point(12, 285)
        Me.listBox1.Name = "listBox1"
        Me.listBox1.Size = New System.Drawing.Size(437, 172)
        Me.listBox1.TabIndex = 58
        '
        'btnDisConnect
        '
        Me.btnDisConnect.Location = New System.Drawing.Point(12, 243)
        Me.btnDisConnect.Name = "btnDisConnect"
        Me.btnDisConnect.Size = New System.Drawing.Size(75, 23)
        Me.btnDisConnect.TabIndex = 57
        Me.btnDisConnect.Text = "DisConnect"
        Me.btnDisConnect.UseVisualStyleBackColor = True
        '
        'btnLogout
        '
        Me.btnLogout.Location = New System.Drawing.Point(12, 214)
        Me.btnLogout.Name = "btnLogout"
        Me.btnLogout.Size = New System.Drawing.Size(75, 23)
        Me.btnLogout.TabIndex = 56
        Me.btnLogout.Text = "Logout"
        Me.btnLogout.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(12, 175)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(75, 23)
        Me.btnWrite.TabIndex = 55
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnRead
        '
        Me.btnRead.Location = New System.Drawing.Point(12, 137)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(75, 23)
        Me.btnRead.TabIndex = 54
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(12, 99)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(75, 23)
        Me.btnLogin.TabIndex = 53
        Me.btnLogin.Text = "Login"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'btnGetGUID
        '
        Me.btnGetGUID.Location = New System.Drawing.Point(12, 70)
        Me.btnGetGUID.Name = "btnGetGUID"
        Me.btnGetGUID.Size = New System.Drawing.Size(75, 23)
        Me.btnGetGUID.TabIndex = 52
        Me.btnGetGUID.Text = "GetGUID"
        Me.btnGetGUID.UseVisualStyleBackColor = True
        '
        'btnNetFind
        '
        Me.btnNetFind.Location = New System.Drawing.Point(12, 41)
        Me.btnNetFind.Name = "btnNetFind"
        Me.btnNetFind.Size = New System.Drawing.Size(75, 23)
        Me.btnNetFind.TabIndex = 51
        Me.btnNetFind.Text = "Find"
        Me.btnNetFind.UseVisualStyleBackColor = True
        '
        'btnNetConnect
        '
        Me.btnNetConnect.Location = New System.Drawing.Point(12, 12)
        Me.btnNetConnect.Name = "btnNetConnect"
        Me.btnNetConnect.Size = New System.Drawing.Size(75, 23)
        Me.btnNetConnect.TabIndex = 50
        Me.btnNetConnect.Text = "NetInit"
        Me.btnNetConnect.UseVisualStyleBackColor = True
        '
        'NTNETForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 470)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.txtWrite)
        Me.Controls.Add(Me.txtWlength)
        Me.Controls.Add(Me.txtWstart)
        Me.Controls.Add(Me.txtRead)
        Me.Controls.Add(Me.txtRlength)
        Me.Controls.Add(Me.txtRstart)
        Me.Controls.Add(Me.txtpwd)
        Me.Controls.Add(Me.txtGUID)
        Me.Controls.Add(Me.txtNTCode)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.txtHost)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.listBox1)
        Me.Controls.Add(Me.btnDisConnect)
        Me.Controls.Add(Me.btnLogout)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.btnGetGUID)
        Me.Controls.Add(Me.btnNetFind)
        Me.Controls.Add(Me.btnNetConnect)
        Me.Name = "NTNETForm"
        Me.Text = "NTNETDemo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnClear As System.Windows.Forms.Button
    Private WithEvents txtWrite As System.Windows.Forms.TextBox
    Private WithEvents txtWlength As System.Windows.Forms.TextBox
    Private WithEvents txtWstart As System.Windows.Forms.TextBox
    Private WithEvents txtRead As System.Windows.Forms.TextBox
    Private WithEvents txtRlength As System.Windows.Forms.TextBox
    Private WithEvents txtRstart As System.Windows.Forms.TextBox
    Private WithEvents txtpwd As System.Windows.Forms.TextBox
    Private WithEvents txtGUID As System.Windows.Forms.TextBox
    Private WithEvents txtNTCode As System.Windows.Forms.TextBox
    Private WithEvents txtPort As System.Windows.Forms.TextBox
    Private WithEvents txtHost As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents listBox1 As System.Windows.Forms.ListBox
    Private WithEvents btnDisConnect As System.Windows.Forms.Button
    Private WithEvents btnLogout As System.Windows.Forms.Button
    Private WithEvents btnWrite As System.Windows.Forms.Button
    Private WithEvents btnRead As System.Windows.Forms.Button
    Private WithEvents btnLogin As System.Windows.Forms.Button
    Private WithEvents btnGetGUID As System.Windows.Forms.Button
    Private WithEvents btnNetFind As System.Windows.Forms.Button
    Private WithEvents btnNetConnect As System.Windows.Forms.Button
End Class
