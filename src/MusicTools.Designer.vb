<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MusicTools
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MusicTools))
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn10 = New System.Windows.Forms.Button()
        Me.btn11 = New System.Windows.Forms.Button()
        Me.btn12 = New System.Windows.Forms.Button()
        Me.btn13 = New System.Windows.Forms.Button()
        Me.btn14 = New System.Windows.Forms.Button()
        Me.btn15 = New System.Windows.Forms.Button()
        Me.Type01 = New System.Windows.Forms.Button()
        Me.Type02 = New System.Windows.Forms.Button()
        Me.Type03 = New System.Windows.Forms.Button()
        Me.Type04 = New System.Windows.Forms.Button()
        Me.Type05 = New System.Windows.Forms.Button()
        Me.displayinput = New System.Windows.Forms.ListBox()
        Me.rbtn01 = New System.Windows.Forms.RadioButton()
        Me.rbtn02 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtn03 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.defaultPai = New System.Windows.Forms.TextBox()
        Me.displayoutput = New System.Windows.Forms.RichTextBox()
        Me.Delsel = New System.Windows.Forms.Button()
        Me.btn_edit = New System.Windows.Forms.Button()
        Me.ClearAll = New System.Windows.Forms.Button()
        Me.AutoRun = New System.Windows.Forms.Button()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.dynstatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.onlinestatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnB8 = New System.Windows.Forms.Button()
        Me.btnB7 = New System.Windows.Forms.Button()
        Me.btnB6 = New System.Windows.Forms.Button()
        Me.btnB5 = New System.Windows.Forms.Button()
        Me.btnB4 = New System.Windows.Forms.Button()
        Me.btnB3 = New System.Windows.Forms.Button()
        Me.btnB2 = New System.Windows.Forms.Button()
        Me.btnB1 = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.type07 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_import = New System.Windows.Forms.Button()
        Me.btn_export = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn1
        '
        Me.btn1.Location = New System.Drawing.Point(0, 0)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(67, 31)
        Me.btn1.TabIndex = 0
        Me.btn1.Text = "Button1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Location = New System.Drawing.Point(73, 0)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(67, 31)
        Me.btn2.TabIndex = 0
        Me.btn2.Text = "Button1"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Location = New System.Drawing.Point(146, 0)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(67, 31)
        Me.btn3.TabIndex = 0
        Me.btn3.Text = "Button1"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Location = New System.Drawing.Point(219, 0)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(67, 31)
        Me.btn4.TabIndex = 0
        Me.btn4.Text = "Button1"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Location = New System.Drawing.Point(292, 0)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(67, 31)
        Me.btn5.TabIndex = 0
        Me.btn5.Text = "Button1"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Location = New System.Drawing.Point(0, 37)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(67, 31)
        Me.btn6.TabIndex = 0
        Me.btn6.Text = "Button1"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.Location = New System.Drawing.Point(73, 37)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(67, 31)
        Me.btn7.TabIndex = 0
        Me.btn7.Text = "Button1"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Location = New System.Drawing.Point(146, 37)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(67, 31)
        Me.btn8.TabIndex = 0
        Me.btn8.Text = "Button1"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Location = New System.Drawing.Point(219, 37)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(67, 31)
        Me.btn9.TabIndex = 0
        Me.btn9.Text = "Button1"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn10
        '
        Me.btn10.Location = New System.Drawing.Point(292, 37)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(67, 31)
        Me.btn10.TabIndex = 0
        Me.btn10.Text = "Button1"
        Me.btn10.UseVisualStyleBackColor = True
        '
        'btn11
        '
        Me.btn11.Location = New System.Drawing.Point(0, 74)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(67, 31)
        Me.btn11.TabIndex = 0
        Me.btn11.Text = "Button1"
        Me.btn11.UseVisualStyleBackColor = True
        '
        'btn12
        '
        Me.btn12.Location = New System.Drawing.Point(73, 74)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(67, 31)
        Me.btn12.TabIndex = 0
        Me.btn12.Text = "Button1"
        Me.btn12.UseVisualStyleBackColor = True
        '
        'btn13
        '
        Me.btn13.Location = New System.Drawing.Point(146, 74)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(67, 31)
        Me.btn13.TabIndex = 0
        Me.btn13.Text = "Button1"
        Me.btn13.UseVisualStyleBackColor = True
        '
        'btn14
        '
        Me.btn14.Location = New System.Drawing.Point(219, 74)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(67, 31)
        Me.btn14.TabIndex = 0
        Me.btn14.Text = "Button1"
        Me.btn14.UseVisualStyleBackColor = True
        '
        'btn15
        '
        Me.btn15.Location = New System.Drawing.Point(292, 74)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(67, 31)
        Me.btn15.TabIndex = 0
        Me.btn15.Text = "Button1"
        Me.btn15.UseVisualStyleBackColor = True
        '
        'Type01
        '
        Me.Type01.Location = New System.Drawing.Point(0, 0)
        Me.Type01.Name = "Type01"
        Me.Type01.Size = New System.Drawing.Size(67, 33)
        Me.Type01.TabIndex = 1
        Me.Type01.Text = "1拍"
        Me.Type01.UseVisualStyleBackColor = True
        '
        'Type02
        '
        Me.Type02.Location = New System.Drawing.Point(73, 0)
        Me.Type02.Name = "Type02"
        Me.Type02.Size = New System.Drawing.Size(67, 33)
        Me.Type02.TabIndex = 1
        Me.Type02.Text = "1/2拍"
        Me.Type02.UseVisualStyleBackColor = True
        '
        'Type03
        '
        Me.Type03.Location = New System.Drawing.Point(146, 0)
        Me.Type03.Name = "Type03"
        Me.Type03.Size = New System.Drawing.Size(67, 33)
        Me.Type03.TabIndex = 1
        Me.Type03.Text = "1/4拍"
        Me.Type03.UseVisualStyleBackColor = True
        '
        'Type04
        '
        Me.Type04.Location = New System.Drawing.Point(219, 0)
        Me.Type04.Name = "Type04"
        Me.Type04.Size = New System.Drawing.Size(67, 33)
        Me.Type04.TabIndex = 1
        Me.Type04.Text = "1/8拍"
        Me.Type04.UseVisualStyleBackColor = True
        '
        'Type05
        '
        Me.Type05.Location = New System.Drawing.Point(292, 0)
        Me.Type05.Name = "Type05"
        Me.Type05.Size = New System.Drawing.Size(67, 33)
        Me.Type05.TabIndex = 1
        Me.Type05.Text = "1/16拍"
        Me.Type05.UseVisualStyleBackColor = True
        '
        'displayinput
        '
        Me.displayinput.FormattingEnabled = True
        Me.displayinput.ItemHeight = 12
        Me.displayinput.Location = New System.Drawing.Point(0, 0)
        Me.displayinput.Name = "displayinput"
        Me.displayinput.Size = New System.Drawing.Size(407, 184)
        Me.displayinput.TabIndex = 2
        '
        'rbtn01
        '
        Me.rbtn01.AutoSize = True
        Me.rbtn01.Location = New System.Drawing.Point(16, 22)
        Me.rbtn01.Name = "rbtn01"
        Me.rbtn01.Size = New System.Drawing.Size(77, 16)
        Me.rbtn01.TabIndex = 3
        Me.rbtn01.TabStop = True
        Me.rbtn01.Text = "钢琴/猫咪"
        Me.rbtn01.UseVisualStyleBackColor = True
        '
        'rbtn02
        '
        Me.rbtn02.AutoSize = True
        Me.rbtn02.Location = New System.Drawing.Point(99, 22)
        Me.rbtn02.Name = "rbtn02"
        Me.rbtn02.Size = New System.Drawing.Size(47, 16)
        Me.rbtn02.TabIndex = 3
        Me.rbtn02.TabStop = True
        Me.rbtn02.Text = "编钟"
        Me.rbtn02.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtn03)
        Me.GroupBox1.Controls.Add(Me.rbtn01)
        Me.GroupBox1.Controls.Add(Me.rbtn02)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(230, 51)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'rbtn03
        '
        Me.rbtn03.AutoSize = True
        Me.rbtn03.Location = New System.Drawing.Point(154, 22)
        Me.rbtn03.Name = "rbtn03"
        Me.rbtn03.Size = New System.Drawing.Size(59, 16)
        Me.rbtn03.TabIndex = 4
        Me.rbtn03.TabStop = True
        Me.rbtn03.Text = "架子鼓"
        Me.rbtn03.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(248, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "一拍："
        '
        'defaultPai
        '
        Me.defaultPai.Location = New System.Drawing.Point(248, 39)
        Me.defaultPai.Name = "defaultPai"
        Me.defaultPai.Size = New System.Drawing.Size(94, 21)
        Me.defaultPai.TabIndex = 6
        '
        'displayoutput
        '
        Me.displayoutput.Location = New System.Drawing.Point(-1, -1)
        Me.displayoutput.Name = "displayoutput"
        Me.displayoutput.Size = New System.Drawing.Size(289, 334)
        Me.displayoutput.TabIndex = 7
        Me.displayoutput.Text = ""
        '
        'Delsel
        '
        Me.Delsel.Location = New System.Drawing.Point(413, 0)
        Me.Delsel.Name = "Delsel"
        Me.Delsel.Size = New System.Drawing.Size(50, 31)
        Me.Delsel.TabIndex = 8
        Me.Delsel.Text = "删除"
        Me.Delsel.UseVisualStyleBackColor = True
        '
        'btn_edit
        '
        Me.btn_edit.Location = New System.Drawing.Point(413, 37)
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(50, 31)
        Me.btn_edit.TabIndex = 8
        Me.btn_edit.Text = "编辑"
        Me.btn_edit.UseVisualStyleBackColor = True
        '
        'ClearAll
        '
        Me.ClearAll.Location = New System.Drawing.Point(413, 74)
        Me.ClearAll.Name = "ClearAll"
        Me.ClearAll.Size = New System.Drawing.Size(50, 31)
        Me.ClearAll.TabIndex = 8
        Me.ClearAll.Text = "清空"
        Me.ClearAll.UseVisualStyleBackColor = True
        '
        'AutoRun
        '
        Me.AutoRun.Location = New System.Drawing.Point(413, 111)
        Me.AutoRun.Name = "AutoRun"
        Me.AutoRun.Size = New System.Drawing.Size(50, 73)
        Me.AutoRun.TabIndex = 8
        Me.AutoRun.Text = "运行"
        Me.AutoRun.UseVisualStyleBackColor = True
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(413, 194)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(50, 65)
        Me.btn_ok.TabIndex = 8
        Me.btn_ok.Text = "确认"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(414, 262)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(49, 71)
        Me.btn_cancel.TabIndex = 8
        Me.btn_cancel.Text = "取消"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.dynstatus, Me.onlinestatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 421)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(779, 22)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'dynstatus
        '
        Me.dynstatus.Name = "dynstatus"
        Me.dynstatus.Size = New System.Drawing.Size(134, 17)
        Me.dynstatus.Text = "ToolStripStatusLabel1"
        '
        'onlinestatus
        '
        Me.onlinestatus.Name = "onlinestatus"
        Me.onlinestatus.Size = New System.Drawing.Size(134, 17)
        Me.onlinestatus.Text = "ToolStripStatusLabel2"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.displayoutput)
        Me.Panel1.Location = New System.Drawing.Point(481, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(288, 338)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.displayinput)
        Me.Panel2.Controls.Add(Me.btn_cancel)
        Me.Panel2.Controls.Add(Me.btn_ok)
        Me.Panel2.Controls.Add(Me.AutoRun)
        Me.Panel2.Controls.Add(Me.ClearAll)
        Me.Panel2.Controls.Add(Me.btn_edit)
        Me.Panel2.Controls.Add(Me.Delsel)
        Me.Panel2.Location = New System.Drawing.Point(12, 67)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(465, 338)
        Me.Panel2.TabIndex = 11
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.btn0)
        Me.Panel4.Controls.Add(Me.btn6)
        Me.Panel4.Controls.Add(Me.btn1)
        Me.Panel4.Controls.Add(Me.btn15)
        Me.Panel4.Controls.Add(Me.btn2)
        Me.Panel4.Controls.Add(Me.btn14)
        Me.Panel4.Controls.Add(Me.btn13)
        Me.Panel4.Controls.Add(Me.btn3)
        Me.Panel4.Controls.Add(Me.btn12)
        Me.Panel4.Controls.Add(Me.btn11)
        Me.Panel4.Controls.Add(Me.btn4)
        Me.Panel4.Controls.Add(Me.btn10)
        Me.Panel4.Controls.Add(Me.btn9)
        Me.Panel4.Controls.Add(Me.btn5)
        Me.Panel4.Controls.Add(Me.btn8)
        Me.Panel4.Controls.Add(Me.btn7)
        Me.Panel4.Location = New System.Drawing.Point(0, 228)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(408, 105)
        Me.Panel4.TabIndex = 13
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnB8)
        Me.Panel5.Controls.Add(Me.btnB7)
        Me.Panel5.Controls.Add(Me.btnB6)
        Me.Panel5.Controls.Add(Me.btnB5)
        Me.Panel5.Controls.Add(Me.btnB4)
        Me.Panel5.Controls.Add(Me.btnB3)
        Me.Panel5.Controls.Add(Me.btnB2)
        Me.Panel5.Controls.Add(Me.btnB1)
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(408, 107)
        Me.Panel5.TabIndex = 16
        '
        'btnB8
        '
        Me.btnB8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnB8.Image = Global.MusicTools.My.Resources.Resources._4
        Me.btnB8.Location = New System.Drawing.Point(298, 58)
        Me.btnB8.Name = "btnB8"
        Me.btnB8.Size = New System.Drawing.Size(91, 37)
        Me.btnB8.TabIndex = 0
        Me.btnB8.UseVisualStyleBackColor = True
        '
        'btnB7
        '
        Me.btnB7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnB7.Image = Global.MusicTools.My.Resources.Resources._5
        Me.btnB7.Location = New System.Drawing.Point(204, 58)
        Me.btnB7.Name = "btnB7"
        Me.btnB7.Size = New System.Drawing.Size(91, 37)
        Me.btnB7.TabIndex = 0
        Me.btnB7.UseVisualStyleBackColor = True
        '
        'btnB6
        '
        Me.btnB6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnB6.Image = Global.MusicTools.My.Resources.Resources._2
        Me.btnB6.Location = New System.Drawing.Point(110, 58)
        Me.btnB6.Name = "btnB6"
        Me.btnB6.Size = New System.Drawing.Size(91, 37)
        Me.btnB6.TabIndex = 0
        Me.btnB6.UseVisualStyleBackColor = True
        '
        'btnB5
        '
        Me.btnB5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnB5.Image = Global.MusicTools.My.Resources.Resources._1
        Me.btnB5.Location = New System.Drawing.Point(16, 58)
        Me.btnB5.Name = "btnB5"
        Me.btnB5.Size = New System.Drawing.Size(91, 37)
        Me.btnB5.TabIndex = 0
        Me.btnB5.UseVisualStyleBackColor = True
        '
        'btnB4
        '
        Me.btnB4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnB4.Image = Global.MusicTools.My.Resources.Resources._4
        Me.btnB4.Location = New System.Drawing.Point(298, 15)
        Me.btnB4.Name = "btnB4"
        Me.btnB4.Size = New System.Drawing.Size(91, 37)
        Me.btnB4.TabIndex = 0
        Me.btnB4.UseVisualStyleBackColor = True
        '
        'btnB3
        '
        Me.btnB3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnB3.Image = Global.MusicTools.My.Resources.Resources._3
        Me.btnB3.Location = New System.Drawing.Point(204, 15)
        Me.btnB3.Name = "btnB3"
        Me.btnB3.Size = New System.Drawing.Size(91, 37)
        Me.btnB3.TabIndex = 0
        Me.btnB3.UseVisualStyleBackColor = True
        '
        'btnB2
        '
        Me.btnB2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnB2.Image = Global.MusicTools.My.Resources.Resources._2
        Me.btnB2.Location = New System.Drawing.Point(110, 15)
        Me.btnB2.Name = "btnB2"
        Me.btnB2.Size = New System.Drawing.Size(91, 37)
        Me.btnB2.TabIndex = 0
        Me.btnB2.UseVisualStyleBackColor = True
        '
        'btnB1
        '
        Me.btnB1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnB1.Image = Global.MusicTools.My.Resources.Resources._1
        Me.btnB1.Location = New System.Drawing.Point(16, 15)
        Me.btnB1.Name = "btnB1"
        Me.btnB1.Size = New System.Drawing.Size(91, 37)
        Me.btnB1.TabIndex = 0
        Me.btnB1.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.Location = New System.Drawing.Point(365, 1)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(40, 104)
        Me.btn0.TabIndex = 14
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.type07)
        Me.Panel3.Controls.Add(Me.Type04)
        Me.Panel3.Controls.Add(Me.Type01)
        Me.Panel3.Controls.Add(Me.Type02)
        Me.Panel3.Controls.Add(Me.Type03)
        Me.Panel3.Controls.Add(Me.Type05)
        Me.Panel3.Location = New System.Drawing.Point(12, 257)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(407, 32)
        Me.Panel3.TabIndex = 12
        '
        'type07
        '
        Me.type07.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.type07.Location = New System.Drawing.Point(364, 0)
        Me.type07.Name = "type07"
        Me.type07.Size = New System.Drawing.Size(40, 32)
        Me.type07.TabIndex = 2
        Me.type07.Text = "+"
        Me.type07.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(523, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 27)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "QQ反馈群：100000001"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("微软雅黑", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(655, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 27)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "制作：小明"
        '
        'btn_import
        '
        Me.btn_import.Location = New System.Drawing.Point(363, 34)
        Me.btn_import.Name = "btn_import"
        Me.btn_import.Size = New System.Drawing.Size(53, 23)
        Me.btn_import.TabIndex = 14
        Me.btn_import.Text = "导入"
        Me.btn_import.UseVisualStyleBackColor = True
        '
        'btn_export
        '
        Me.btn_export.Location = New System.Drawing.Point(425, 34)
        Me.btn_export.Name = "btn_export"
        Me.btn_export.Size = New System.Drawing.Size(50, 23)
        Me.btn_export.TabIndex = 15
        Me.btn_export.Text = "导出"
        Me.btn_export.UseVisualStyleBackColor = True
        '
        'MusicTools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 443)
        Me.Controls.Add(Me.btn_export)
        Me.Controls.Add(Me.btn_import)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.defaultPai)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MusicTools"
        Me.Text = "MusicTool"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn10 As System.Windows.Forms.Button
    Friend WithEvents btn11 As System.Windows.Forms.Button
    Friend WithEvents btn12 As System.Windows.Forms.Button
    Friend WithEvents btn13 As System.Windows.Forms.Button
    Friend WithEvents btn14 As System.Windows.Forms.Button
    Friend WithEvents btn15 As System.Windows.Forms.Button
    Friend WithEvents Type01 As System.Windows.Forms.Button
    Friend WithEvents Type02 As System.Windows.Forms.Button
    Friend WithEvents Type03 As System.Windows.Forms.Button
    Friend WithEvents Type04 As System.Windows.Forms.Button
    Friend WithEvents Type05 As System.Windows.Forms.Button
    Friend WithEvents displayinput As System.Windows.Forms.ListBox
    Friend WithEvents rbtn01 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn02 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents defaultPai As System.Windows.Forms.TextBox
    Friend WithEvents displayoutput As System.Windows.Forms.RichTextBox
    Friend WithEvents Delsel As System.Windows.Forms.Button
    Friend WithEvents btn_edit As System.Windows.Forms.Button
    Friend WithEvents ClearAll As System.Windows.Forms.Button
    Friend WithEvents AutoRun As System.Windows.Forms.Button
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents dynstatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents onlinestatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents type07 As System.Windows.Forms.Button
    Friend WithEvents btn_import As System.Windows.Forms.Button
    Friend WithEvents btn_export As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnB8 As System.Windows.Forms.Button
    Friend WithEvents btnB7 As System.Windows.Forms.Button
    Friend WithEvents btnB6 As System.Windows.Forms.Button
    Friend WithEvents btnB5 As System.Windows.Forms.Button
    Friend WithEvents btnB4 As System.Windows.Forms.Button
    Friend WithEvents btnB3 As System.Windows.Forms.Button
    Friend WithEvents btnB2 As System.Windows.Forms.Button
    Friend WithEvents btnB1 As System.Windows.Forms.Button
    Friend WithEvents rbtn03 As System.Windows.Forms.RadioButton

End Class
