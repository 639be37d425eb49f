<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Login))
        Me.Labconnecting = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chautologn = New System.Windows.Forms.CheckBox
        Me.UsernameLabel = New System.Windows.Forms.Label
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.Butcancel = New System.Windows.Forms.Button
        Me.UsernameTextBox = New System.Windows.Forms.TextBox
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.chremberit = New System.Windows.Forms.CheckBox
        Me.OK = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.panserver = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.serverip = New System.Windows.Forms.ComboBox
        Me.reguser = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.usersays = New System.Windows.Forms.LinkLabel
        Me.Panel1.SuspendLayout()
        Me.panserver.SuspendLayout()
        Me.SuspendLayout()
        '
        'Labconnecting
        '
        Me.Labconnecting.AutoSize = True
        Me.Labconnecting.BackColor = System.Drawing.Color.Transparent
        Me.Labconnecting.ForeColor = System.Drawing.Color.White
        Me.Labconnecting.Location = New System.Drawing.Point(59, 257)
        Me.Labconnecting.Name = "Labconnecting"
        Me.Labconnecting.Size = New System.Drawing.Size(167, 12)
        Me.Labconnecting.TabIndex = 14
        Me.Labconnecting.Text = "正在登陆服务器请稍等......."
        Me.Labconnecting.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.chautologn)
        Me.Panel1.Controls.Add(Me.UsernameLabel)
        Me.Panel1.Controls.Add(Me.PasswordLabel)
        Me.Panel1.Controls.Add(Me.Butcancel)
        Me.Panel1.Controls.Add(Me.UsernameTextBox)
        Me.Panel1.Controls.Add(Me.PasswordTextBox)
        Me.Panel1.Controls.Add(Me.chremberit)
        Me.Panel1.Controls.Add(Me.OK)
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(24, 157)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(215, 242)
        Me.Panel1.TabIndex = 16
        '
        'chautologn
        '
        Me.chautologn.AutoSize = True
        Me.chautologn.BackColor = System.Drawing.Color.Transparent
        Me.chautologn.FlatAppearance.BorderSize = 0
        Me.chautologn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chautologn.ForeColor = System.Drawing.Color.DodgerBlue
        Me.chautologn.Location = New System.Drawing.Point(12, 163)
        Me.chautologn.Name = "chautologn"
        Me.chautologn.Size = New System.Drawing.Size(69, 16)
        Me.chautologn.TabIndex = 7
        Me.chautologn.Text = "自动登陆"
        Me.chautologn.UseVisualStyleBackColor = False
        Me.chautologn.Visible = False
        '
        'UsernameLabel
        '
        Me.UsernameLabel.BackColor = System.Drawing.Color.Transparent
        Me.UsernameLabel.ImageKey = "(无)"
        Me.UsernameLabel.Location = New System.Drawing.Point(11, 16)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(51, 23)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "用户(&U)"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.BackColor = System.Drawing.Color.Transparent
        Me.PasswordLabel.Location = New System.Drawing.Point(11, 78)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(51, 23)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "密码(&P)"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Butcancel
        '
        Me.Butcancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Butcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Butcancel.FlatAppearance.BorderSize = 0
        Me.Butcancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Butcancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Butcancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Butcancel.Location = New System.Drawing.Point(119, 193)
        Me.Butcancel.Name = "Butcancel"
        Me.Butcancel.Size = New System.Drawing.Size(74, 23)
        Me.Butcancel.TabIndex = 9
        Me.Butcancel.Text = "退出(&O)"
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsernameTextBox.Location = New System.Drawing.Point(13, 42)
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.Size = New System.Drawing.Size(192, 21)
        Me.UsernameTextBox.TabIndex = 1
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PasswordTextBox.Location = New System.Drawing.Point(12, 104)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(192, 21)
        Me.PasswordTextBox.TabIndex = 3
        '
        'chremberit
        '
        Me.chremberit.AutoSize = True
        Me.chremberit.BackColor = System.Drawing.Color.Transparent
        Me.chremberit.FlatAppearance.BorderSize = 0
        Me.chremberit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chremberit.ForeColor = System.Drawing.Color.DodgerBlue
        Me.chremberit.Location = New System.Drawing.Point(12, 145)
        Me.chremberit.Name = "chremberit"
        Me.chremberit.Size = New System.Drawing.Size(69, 16)
        Me.chremberit.TabIndex = 6
        Me.chremberit.Text = "记住密码"
        Me.chremberit.UseVisualStyleBackColor = False
        '
        'OK
        '
        Me.OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OK.FlatAppearance.BorderSize = 0
        Me.OK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OK.Location = New System.Drawing.Point(15, 193)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(74, 23)
        Me.OK.TabIndex = 4
        Me.OK.Text = "登陆(&O)"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.ForeColor = System.Drawing.Color.White
        Me.LinkLabel1.LinkColor = System.Drawing.Color.White
        Me.LinkLabel1.Location = New System.Drawing.Point(22, 478)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(41, 12)
        Me.LinkLabel1.TabIndex = 12
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "服务器"
        '
        'panserver
        '
        Me.panserver.BackColor = System.Drawing.Color.Transparent
        Me.panserver.Controls.Add(Me.Label1)
        Me.panserver.Controls.Add(Me.serverip)
        Me.panserver.ForeColor = System.Drawing.Color.White
        Me.panserver.Location = New System.Drawing.Point(24, 405)
        Me.panserver.Name = "panserver"
        Me.panserver.Size = New System.Drawing.Size(215, 55)
        Me.panserver.TabIndex = 15
        Me.panserver.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "请选择服务器"
        '
        'serverip
        '
        Me.serverip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.serverip.FormattingEnabled = True
        Me.serverip.Location = New System.Drawing.Point(10, 21)
        Me.serverip.Name = "serverip"
        Me.serverip.Size = New System.Drawing.Size(195, 20)
        Me.serverip.TabIndex = 0
        '
        'reguser
        '
        Me.reguser.AutoSize = True
        Me.reguser.BackColor = System.Drawing.Color.Transparent
        Me.reguser.ForeColor = System.Drawing.Color.White
        Me.reguser.LinkColor = System.Drawing.Color.White
        Me.reguser.Location = New System.Drawing.Point(22, 501)
        Me.reguser.Name = "reguser"
        Me.reguser.Size = New System.Drawing.Size(53, 12)
        Me.reguser.TabIndex = 17
        Me.reguser.TabStop = True
        Me.reguser.Text = "注册用户"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.ForeColor = System.Drawing.Color.White
        Me.LinkLabel2.LinkColor = System.Drawing.Color.White
        Me.LinkLabel2.Location = New System.Drawing.Point(186, 524)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel2.TabIndex = 19
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "系统说明"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(237, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "×"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(12, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 12)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "LorvoRio 2012"
        '
        'usersays
        '
        Me.usersays.AutoSize = True
        Me.usersays.BackColor = System.Drawing.Color.Transparent
        Me.usersays.ForeColor = System.Drawing.Color.White
        Me.usersays.LinkColor = System.Drawing.Color.White
        Me.usersays.Location = New System.Drawing.Point(22, 524)
        Me.usersays.Name = "usersays"
        Me.usersays.Size = New System.Drawing.Size(53, 12)
        Me.usersays.TabIndex = 22
        Me.usersays.TabStop = True
        Me.usersays.Text = "报怨几句"
        '
        'Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.Butcancel
        Me.ClientSize = New System.Drawing.Size(261, 576)
        Me.ControlBox = False
        Me.Controls.Add(Me.usersays)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.reguser)
        Me.Controls.Add(Me.Labconnecting)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panserver)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Login"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panserver.ResumeLayout(False)
        Me.panserver.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Labconnecting As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chautologn As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents Butcancel As System.Windows.Forms.Button
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents chremberit As System.Windows.Forms.CheckBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents panserver As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents serverip As System.Windows.Forms.ComboBox
    Friend WithEvents reguser As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents usersays As System.Windows.Forms.LinkLabel

End Class
