<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.List1 = New System.Windows.Forms.ListBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Listcourse = New System.Windows.Forms.ListView
        Me.Button2 = New System.Windows.Forms.Button
        Me.Listbooks = New System.Windows.Forms.ListBox
        Me.Listviewbooks = New System.Windows.Forms.ListView
        Me.listtitle = New System.Windows.Forms.ListBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Radspeechb = New System.Windows.Forms.RadioButton
        Me.Radspeecha = New System.Windows.Forms.RadioButton
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Labfinal = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.butconversa = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Paneltry = New System.Windows.Forms.Panel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Button17 = New System.Windows.Forms.Button
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Listdialogs = New System.Windows.Forms.ListBox
        Me.textuserview = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.Label
        Me.colordiag = New System.Windows.Forms.ColorDialog
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Paneltry.SuspendLayout()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.Color.White
        Me.List1.FormattingEnabled = True
        Me.List1.ItemHeight = 12
        Me.List1.Location = New System.Drawing.Point(148, 593)
        Me.List1.MultiColumn = True
        Me.List1.Name = "List1"
        Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.List1.Size = New System.Drawing.Size(206, 88)
        Me.List1.TabIndex = 4
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "2.ico")
        '
        'Listcourse
        '
        Me.Listcourse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Listcourse.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Listcourse.LargeImageList = Me.ImageList1
        Me.Listcourse.Location = New System.Drawing.Point(19, 15)
        Me.Listcourse.Name = "Listcourse"
        Me.Listcourse.Size = New System.Drawing.Size(844, 406)
        Me.Listcourse.TabIndex = 56
        Me.Listcourse.UseCompatibleStateImageBehavior = False
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(15, 30)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 25)
        Me.Button2.TabIndex = 61
        Me.Button2.Text = "选书"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Listbooks
        '
        Me.Listbooks.FormattingEnabled = True
        Me.Listbooks.ItemHeight = 12
        Me.Listbooks.Location = New System.Drawing.Point(4, 617)
        Me.Listbooks.Name = "Listbooks"
        Me.Listbooks.Size = New System.Drawing.Size(69, 40)
        Me.Listbooks.TabIndex = 62
        '
        'Listviewbooks
        '
        Me.Listviewbooks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Listviewbooks.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Listviewbooks.LargeImageList = Me.ImageList1
        Me.Listviewbooks.Location = New System.Drawing.Point(20, 15)
        Me.Listviewbooks.Name = "Listviewbooks"
        Me.Listviewbooks.Size = New System.Drawing.Size(843, 406)
        Me.Listviewbooks.TabIndex = 63
        Me.Listviewbooks.UseCompatibleStateImageBehavior = False
        '
        'listtitle
        '
        Me.listtitle.FormattingEnabled = True
        Me.listtitle.ItemHeight = 12
        Me.listtitle.Location = New System.Drawing.Point(92, 617)
        Me.listtitle.Name = "listtitle"
        Me.listtitle.Size = New System.Drawing.Size(50, 40)
        Me.listtitle.TabIndex = 64
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(92, 30)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(74, 25)
        Me.Button3.TabIndex = 65
        Me.Button3.Text = "选课"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.Radspeechb)
        Me.Panel1.Controls.Add(Me.Radspeecha)
        Me.Panel1.Controls.Add(Me.Button11)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Location = New System.Drawing.Point(5, 469)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(875, 71)
        Me.Panel1.TabIndex = 66
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(629, 9)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 77
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "语音训练"
        '
        'Radspeechb
        '
        Me.Radspeechb.AutoSize = True
        Me.Radspeechb.Location = New System.Drawing.Point(478, 9)
        Me.Radspeechb.Name = "Radspeechb"
        Me.Radspeechb.Size = New System.Drawing.Size(107, 16)
        Me.Radspeechb.TabIndex = 76
        Me.Radspeechb.Text = "母语高标准模式"
        Me.Radspeechb.UseVisualStyleBackColor = True
        '
        'Radspeecha
        '
        Me.Radspeecha.AutoSize = True
        Me.Radspeecha.Checked = True
        Me.Radspeecha.Location = New System.Drawing.Point(347, 9)
        Me.Radspeecha.Name = "Radspeecha"
        Me.Radspeecha.Size = New System.Drawing.Size(107, 16)
        Me.Radspeecha.TabIndex = 75
        Me.Radspeecha.TabStop = True
        Me.Radspeecha.Text = "高精度动态识别"
        Me.Radspeecha.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Location = New System.Drawing.Point(785, 29)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(74, 25)
        Me.Button11.TabIndex = 74
        Me.Button11.Text = "退出"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Location = New System.Drawing.Point(708, 30)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(74, 25)
        Me.Button10.TabIndex = 73
        Me.Button10.Text = "VIKI学习"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Location = New System.Drawing.Point(631, 30)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(74, 25)
        Me.Button9.TabIndex = 72
        Me.Button9.Text = "情景对话"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Location = New System.Drawing.Point(554, 30)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(74, 25)
        Me.Button8.TabIndex = 71
        Me.Button8.Text = "自由对话"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Location = New System.Drawing.Point(477, 29)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(74, 25)
        Me.Button7.TabIndex = 70
        Me.Button7.Text = "听力练习"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Location = New System.Drawing.Point(400, 29)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(74, 25)
        Me.Button6.TabIndex = 69
        Me.Button6.Text = "造句练习"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(323, 30)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(74, 25)
        Me.Button5.TabIndex = 68
        Me.Button5.Text = "再听一次"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(246, 30)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(74, 25)
        Me.Button4.TabIndex = 67
        Me.Button4.Text = "后一句"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(169, 29)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 25)
        Me.Button1.TabIndex = 66
        Me.Button1.Text = "前一句"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Labfinal
        '
        Me.Labfinal.BackColor = System.Drawing.Color.Transparent
        Me.Labfinal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Labfinal.Font = New System.Drawing.Font("Times New Roman", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labfinal.ForeColor = System.Drawing.Color.White
        Me.Labfinal.Location = New System.Drawing.Point(4, 424)
        Me.Labfinal.Name = "Labfinal"
        Me.Labfinal.Size = New System.Drawing.Size(876, 44)
        Me.Labfinal.TabIndex = 67
        Me.Labfinal.Text = "www.englishcoach.example"
        Me.Labfinal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.butconversa)
        Me.Panel2.Controls.Add(Me.Button13)
        Me.Panel2.Controls.Add(Me.Button12)
        Me.Panel2.Location = New System.Drawing.Point(139, 469)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(615, 65)
        Me.Panel2.TabIndex = 68
        Me.Panel2.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(343, 11)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton1.TabIndex = 79
        Me.RadioButton1.Text = "母语高标准模式"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(212, 11)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton2.TabIndex = 78
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "高精度动态识别"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'butconversa
        '
        Me.butconversa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.butconversa.FlatAppearance.BorderSize = 0
        Me.butconversa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butconversa.Location = New System.Drawing.Point(255, 33)
        Me.butconversa.Name = "butconversa"
        Me.butconversa.Size = New System.Drawing.Size(74, 25)
        Me.butconversa.TabIndex = 77
        Me.butconversa.Text = "返回"
        Me.butconversa.UseVisualStyleBackColor = True
        Me.butconversa.Visible = False
        '
        'Button13
        '
        Me.Button13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Location = New System.Drawing.Point(497, 33)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(74, 25)
        Me.Button13.TabIndex = 76
        Me.Button13.Text = "选课"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Location = New System.Drawing.Point(48, 33)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(74, 25)
        Me.Button12.TabIndex = 75
        Me.Button12.Text = "选书"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Paneltry
        '
        Me.Paneltry.BackColor = System.Drawing.Color.Transparent
        Me.Paneltry.Controls.Add(Me.LinkLabel2)
        Me.Paneltry.Controls.Add(Me.Button17)
        Me.Paneltry.Controls.Add(Me.RadioButton3)
        Me.Paneltry.Controls.Add(Me.RadioButton4)
        Me.Paneltry.Controls.Add(Me.Button14)
        Me.Paneltry.Controls.Add(Me.Button15)
        Me.Paneltry.Controls.Add(Me.Button16)
        Me.Paneltry.Location = New System.Drawing.Point(139, 394)
        Me.Paneltry.Name = "Paneltry"
        Me.Paneltry.Size = New System.Drawing.Size(615, 69)
        Me.Paneltry.TabIndex = 69
        Me.Paneltry.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(69, 11)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel2.TabIndex = 81
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "语音训练"
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.Transparent
        Me.Button17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Location = New System.Drawing.Point(507, 32)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(74, 25)
        Me.Button17.TabIndex = 80
        Me.Button17.Text = "退出"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton3.Location = New System.Drawing.Point(343, 11)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton3.TabIndex = 79
        Me.RadioButton3.Text = "母语高标准模式"
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(212, 11)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton4.TabIndex = 78
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "高精度动态识别"
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Transparent
        Me.Button14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button14.FlatAppearance.BorderSize = 0
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Location = New System.Drawing.Point(204, 32)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(74, 25)
        Me.Button14.TabIndex = 77
        Me.Button14.Text = "VIKI学习"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Transparent
        Me.Button15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button15.FlatAppearance.BorderSize = 0
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Location = New System.Drawing.Point(353, 32)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(74, 25)
        Me.Button15.TabIndex = 76
        Me.Button15.Text = "情景对话"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.Transparent
        Me.Button16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button16.FlatAppearance.BorderSize = 0
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Location = New System.Drawing.Point(55, 32)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(74, 25)
        Me.Button16.TabIndex = 75
        Me.Button16.Text = "自由对话"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Listdialogs
        '
        Me.Listdialogs.FormattingEnabled = True
        Me.Listdialogs.ItemHeight = 12
        Me.Listdialogs.Location = New System.Drawing.Point(436, 629)
        Me.Listdialogs.Name = "Listdialogs"
        Me.Listdialogs.Size = New System.Drawing.Size(274, 40)
        Me.Listdialogs.TabIndex = 70
        '
        'textuserview
        '
        Me.textuserview.BackColor = System.Drawing.Color.White
        Me.textuserview.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.textuserview.Location = New System.Drawing.Point(19, 348)
        Me.textuserview.Multiline = True
        Me.textuserview.Name = "textuserview"
        Me.textuserview.ReadOnly = True
        Me.textuserview.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textuserview.Size = New System.Drawing.Size(844, 108)
        Me.textuserview.TabIndex = 71
        Me.textuserview.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.textuserview.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Transparent
        Me.TextBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(36, 65)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(815, 96)
        Me.TextBox1.TabIndex = 73
        Me.TextBox1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Transparent
        Me.TextBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextBox2.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.White
        Me.TextBox2.Location = New System.Drawing.Point(36, 230)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(815, 96)
        Me.TextBox2.TabIndex = 74
        Me.TextBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(883, 574)
        Me.ControlBox = False
        Me.Controls.Add(Me.Listviewbooks)
        Me.Controls.Add(Me.Listcourse)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Listdialogs)
        Me.Controls.Add(Me.Paneltry)
        Me.Controls.Add(Me.Labfinal)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.listtitle)
        Me.Controls.Add(Me.Listbooks)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.textuserview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "main"
        Me.Opacity = 0.9
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Paneltry.ResumeLayout(False)
        Me.Paneltry.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Listcourse As System.Windows.Forms.ListView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Listbooks As System.Windows.Forms.ListBox
    Friend WithEvents Listviewbooks As System.Windows.Forms.ListView
    Friend WithEvents listtitle As System.Windows.Forms.ListBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Labfinal As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents butconversa As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Radspeechb As System.Windows.Forms.RadioButton
    Friend WithEvents Radspeecha As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Paneltry As System.Windows.Forms.Panel
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Listdialogs As System.Windows.Forms.ListBox
    Friend WithEvents textuserview As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents colordiag As System.Windows.Forms.ColorDialog
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
End Class
