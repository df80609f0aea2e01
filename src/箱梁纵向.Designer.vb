<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 箱梁纵向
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ButtonDrawVertical = New System.Windows.Forms.Button()
        Me.ButtonCopy = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ButtonDel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ComboBeamIndex = New System.Windows.Forms.ComboBox()
        Me.T0 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.AutoSelected = New System.Windows.Forms.GroupBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.MaxSpanNum = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.MinSpanNum = New System.Windows.Forms.TextBox()
        Me.等高度梁输入 = New System.Windows.Forms.GroupBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.D4 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.D2 = New System.Windows.Forms.TextBox()
        Me.D3 = New System.Windows.Forms.TextBox()
        Me.D1 = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonA3 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonA2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonA1 = New System.Windows.Forms.RadioButton()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TopWidthText = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.T5 = New System.Windows.Forms.TextBox()
        Me.T1 = New System.Windows.Forms.ComboBox()
        Me.T7 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.ComboConcrete = New System.Windows.Forms.ComboBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.T8 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.T4 = New System.Windows.Forms.TextBox()
        Me.T8A = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.分类 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.T2 = New System.Windows.Forms.TextBox()
        Me.T6 = New System.Windows.Forms.ComboBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.T3 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.rightsidedx = New System.Windows.Forms.TextBox()
        Me.rightsidedy = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.leftsidedx = New System.Windows.Forms.TextBox()
        Me.leftsidedy = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextRdx = New System.Windows.Forms.TextBox()
        Me.TextRdy = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextRX = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextRY = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextLdx = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextLdy = New System.Windows.Forms.TextBox()
        Me.TextLX = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextLY = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button等高 = New System.Windows.Forms.RadioButton()
        Me.Button变高 = New System.Windows.Forms.RadioButton()
        Me.变高度梁输入 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComboBoxDir = New System.Windows.Forms.ComboBox()
        Me.TextBoxPath = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.AutoSelected.SuspendLayout()
        Me.等高度梁输入.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.变高度梁输入.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(492, 13)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(36, 13)
        Me.RichTextBox1.TabIndex = 98
        Me.RichTextBox1.Text = ""
        '
        'ButtonDrawVertical
        '
        Me.ButtonDrawVertical.BackColor = System.Drawing.Color.Maroon
        Me.ButtonDrawVertical.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonDrawVertical.Location = New System.Drawing.Point(360, 63)
        Me.ButtonDrawVertical.Name = "ButtonDrawVertical"
        Me.ButtonDrawVertical.Size = New System.Drawing.Size(79, 30)
        Me.ButtonDrawVertical.TabIndex = 101
        Me.ButtonDrawVertical.Text = "绘立面轮廓"
        Me.ButtonDrawVertical.UseVisualStyleBackColor = False
        '
        'ButtonCopy
        '
        Me.ButtonCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCopy.Location = New System.Drawing.Point(54, 13)
        Me.ButtonCopy.Name = "ButtonCopy"
        Me.ButtonCopy.Size = New System.Drawing.Size(50, 22)
        Me.ButtonCopy.TabIndex = 107
        Me.ButtonCopy.Text = "复 制"
        Me.ButtonCopy.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox1.Location = New System.Drawing.Point(16, 69)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(68, 21)
        Me.TextBox1.TabIndex = 102
        Me.TextBox1.Text = "梁部文件名"
        '
        'ButtonDel
        '
        Me.ButtonDel.BackColor = System.Drawing.Color.Red
        Me.ButtonDel.Location = New System.Drawing.Point(284, 13)
        Me.ButtonDel.Name = "ButtonDel"
        Me.ButtonDel.Size = New System.Drawing.Size(50, 22)
        Me.ButtonDel.TabIndex = 106
        Me.ButtonDel.Text = "删　除"
        Me.ButtonDel.UseVisualStyleBackColor = False
        '
        'ButtonSave
        '
        Me.ButtonSave.BackColor = System.Drawing.Color.Lime
        Me.ButtonSave.Location = New System.Drawing.Point(180, 13)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(50, 22)
        Me.ButtonSave.TabIndex = 104
        Me.ButtonSave.Text = "保　存"
        Me.ButtonSave.UseVisualStyleBackColor = False
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Yellow
        Me.ButtonClose.Location = New System.Drawing.Point(374, 15)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(50, 22)
        Me.ButtonClose.TabIndex = 105
        Me.ButtonClose.Text = "关　闭"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ComboBeamIndex
        '
        Me.ComboBeamIndex.FormattingEnabled = True
        Me.ComboBeamIndex.Location = New System.Drawing.Point(84, 69)
        Me.ComboBeamIndex.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBeamIndex.Name = "ComboBeamIndex"
        Me.ComboBeamIndex.Size = New System.Drawing.Size(211, 20)
        Me.ComboBeamIndex.TabIndex = 100
        '
        'T0
        '
        Me.T0.Location = New System.Drawing.Point(85, 69)
        Me.T0.Margin = New System.Windows.Forms.Padding(0)
        Me.T0.Name = "T0"
        Me.T0.Size = New System.Drawing.Size(194, 21)
        Me.T0.TabIndex = 103
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 93)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(533, 591)
        Me.TabControl1.TabIndex = 99
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Moccasin
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.AutoSelected)
        Me.TabPage1.Controls.Add(Me.等高度梁输入)
        Me.TabPage1.Controls.Add(Me.GroupBox11)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.变高度梁输入)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(525, 566)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "结构尺寸"
        '
        'AutoSelected
        '
        Me.AutoSelected.Controls.Add(Me.TextBox16)
        Me.AutoSelected.Controls.Add(Me.MaxSpanNum)
        Me.AutoSelected.Controls.Add(Me.TextBox19)
        Me.AutoSelected.Controls.Add(Me.MinSpanNum)
        Me.AutoSelected.Location = New System.Drawing.Point(21, 489)
        Me.AutoSelected.Name = "AutoSelected"
        Me.AutoSelected.Size = New System.Drawing.Size(489, 61)
        Me.AutoSelected.TabIndex = 51
        Me.AutoSelected.TabStop = False
        Me.AutoSelected.Text = "自动配孔条件"
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.SystemColors.GrayText
        Me.TextBox16.Location = New System.Drawing.Point(238, 27)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox16.Multiline = True
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(82, 21)
        Me.TextBox16.TabIndex = 112
        Me.TextBox16.Text = "连续孔数<"
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MaxSpanNum
        '
        Me.MaxSpanNum.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.MaxSpanNum.Location = New System.Drawing.Point(320, 27)
        Me.MaxSpanNum.Margin = New System.Windows.Forms.Padding(0)
        Me.MaxSpanNum.Name = "MaxSpanNum"
        Me.MaxSpanNum.Size = New System.Drawing.Size(73, 21)
        Me.MaxSpanNum.TabIndex = 111
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.SystemColors.GrayText
        Me.TextBox19.Location = New System.Drawing.Point(80, 27)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox19.Multiline = True
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(79, 21)
        Me.TextBox19.TabIndex = 110
        Me.TextBox19.Text = "连续孔数>="
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MinSpanNum
        '
        Me.MinSpanNum.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.MinSpanNum.Location = New System.Drawing.Point(159, 27)
        Me.MinSpanNum.Margin = New System.Windows.Forms.Padding(0)
        Me.MinSpanNum.Name = "MinSpanNum"
        Me.MinSpanNum.Size = New System.Drawing.Size(79, 21)
        Me.MinSpanNum.TabIndex = 109
        '
        '等高度梁输入
        '
        Me.等高度梁输入.Controls.Add(Me.TextBox22)
        Me.等高度梁输入.Controls.Add(Me.TextBox23)
        Me.等高度梁输入.Controls.Add(Me.TextBox12)
        Me.等高度梁输入.Controls.Add(Me.D4)
        Me.等高度梁输入.Controls.Add(Me.TextBox18)
        Me.等高度梁输入.Controls.Add(Me.D2)
        Me.等高度梁输入.Controls.Add(Me.D3)
        Me.等高度梁输入.Controls.Add(Me.D1)
        Me.等高度梁输入.Location = New System.Drawing.Point(21, 215)
        Me.等高度梁输入.Name = "等高度梁输入"
        Me.等高度梁输入.Size = New System.Drawing.Size(489, 158)
        Me.等高度梁输入.TabIndex = 22
        Me.等高度梁输入.TabStop = False
        Me.等高度梁输入.Text = "等高度梁输入"
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox22.Location = New System.Drawing.Point(306, 51)
        Me.TextBox22.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(84, 21)
        Me.TextBox22.TabIndex = 28
        Me.TextBox22.Text = "左支座至梁端"
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox23
        '
        Me.TextBox23.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox23.Location = New System.Drawing.Point(32, 51)
        Me.TextBox23.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Size = New System.Drawing.Size(53, 21)
        Me.TextBox23.TabIndex = 27
        Me.TextBox23.Text = "梁　高"
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox12.Location = New System.Drawing.Point(306, 72)
        Me.TextBox12.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(84, 21)
        Me.TextBox12.TabIndex = 26
        Me.TextBox12.Text = "右支座至梁端"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'D4
        '
        Me.D4.Location = New System.Drawing.Point(390, 72)
        Me.D4.Margin = New System.Windows.Forms.Padding(0)
        Me.D4.Name = "D4"
        Me.D4.Size = New System.Drawing.Size(47, 21)
        Me.D4.TabIndex = 25
        Me.D4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox18.Location = New System.Drawing.Point(32, 72)
        Me.TextBox18.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(53, 21)
        Me.TextBox18.TabIndex = 24
        Me.TextBox18.Text = "梁　长"
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'D2
        '
        Me.D2.Location = New System.Drawing.Point(85, 72)
        Me.D2.Margin = New System.Windows.Forms.Padding(0)
        Me.D2.Name = "D2"
        Me.D2.Size = New System.Drawing.Size(221, 21)
        Me.D2.TabIndex = 23
        Me.D2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'D3
        '
        Me.D3.Location = New System.Drawing.Point(390, 51)
        Me.D3.Margin = New System.Windows.Forms.Padding(0)
        Me.D3.Name = "D3"
        Me.D3.Size = New System.Drawing.Size(47, 21)
        Me.D3.TabIndex = 22
        Me.D3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'D1
        '
        Me.D1.Location = New System.Drawing.Point(85, 51)
        Me.D1.Margin = New System.Windows.Forms.Padding(0)
        Me.D1.Name = "D1"
        Me.D1.Size = New System.Drawing.Size(221, 21)
        Me.D1.TabIndex = 21
        Me.D1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.RadioButtonA3)
        Me.GroupBox11.Controls.Add(Me.RadioButtonA2)
        Me.GroupBox11.Controls.Add(Me.RadioButtonA1)
        Me.GroupBox11.Controls.Add(Me.TextBox33)
        Me.GroupBox11.Controls.Add(Me.TopWidthText)
        Me.GroupBox11.Controls.Add(Me.TextBox3)
        Me.GroupBox11.Controls.Add(Me.TextBox7)
        Me.GroupBox11.Controls.Add(Me.T5)
        Me.GroupBox11.Controls.Add(Me.T1)
        Me.GroupBox11.Controls.Add(Me.T7)
        Me.GroupBox11.Controls.Add(Me.TextBox15)
        Me.GroupBox11.Controls.Add(Me.ComboConcrete)
        Me.GroupBox11.Controls.Add(Me.TextBox9)
        Me.GroupBox11.Controls.Add(Me.TextBox8)
        Me.GroupBox11.Controls.Add(Me.T8)
        Me.GroupBox11.Controls.Add(Me.TextBox10)
        Me.GroupBox11.Controls.Add(Me.T4)
        Me.GroupBox11.Controls.Add(Me.T8A)
        Me.GroupBox11.Controls.Add(Me.TextBox13)
        Me.GroupBox11.Controls.Add(Me.分类)
        Me.GroupBox11.Controls.Add(Me.TextBox11)
        Me.GroupBox11.Controls.Add(Me.T2)
        Me.GroupBox11.Controls.Add(Me.T6)
        Me.GroupBox11.Controls.Add(Me.TextBox5)
        Me.GroupBox11.Controls.Add(Me.T3)
        Me.GroupBox11.Location = New System.Drawing.Point(21, 57)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(489, 152)
        Me.GroupBox11.TabIndex = 50
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "基本数据"
        '
        'RadioButtonA3
        '
        Me.RadioButtonA3.AutoSize = True
        Me.RadioButtonA3.Location = New System.Drawing.Point(357, 20)
        Me.RadioButtonA3.Name = "RadioButtonA3"
        Me.RadioButtonA3.Size = New System.Drawing.Size(95, 16)
        Me.RadioButtonA3.TabIndex = 60
        Me.RadioButtonA3.TabStop = True
        Me.RadioButtonA3.Text = "钢砼组合结构"
        Me.RadioButtonA3.UseVisualStyleBackColor = True
        '
        'RadioButtonA2
        '
        Me.RadioButtonA2.AutoSize = True
        Me.RadioButtonA2.Location = New System.Drawing.Point(193, 20)
        Me.RadioButtonA2.Name = "RadioButtonA2"
        Me.RadioButtonA2.Size = New System.Drawing.Size(95, 16)
        Me.RadioButtonA2.TabIndex = 59
        Me.RadioButtonA2.TabStop = True
        Me.RadioButtonA2.Text = "预应力砼结构"
        Me.RadioButtonA2.UseVisualStyleBackColor = True
        '
        'RadioButtonA1
        '
        Me.RadioButtonA1.AutoSize = True
        Me.RadioButtonA1.Location = New System.Drawing.Point(35, 20)
        Me.RadioButtonA1.Name = "RadioButtonA1"
        Me.RadioButtonA1.Size = New System.Drawing.Size(83, 16)
        Me.RadioButtonA1.TabIndex = 58
        Me.RadioButtonA1.TabStop = True
        Me.RadioButtonA1.Text = "普通砼结构"
        Me.RadioButtonA1.UseVisualStyleBackColor = True
        '
        'TextBox33
        '
        Me.TextBox33.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox33.Location = New System.Drawing.Point(334, 61)
        Me.TextBox33.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.Size = New System.Drawing.Size(57, 21)
        Me.TextBox33.TabIndex = 52
        Me.TextBox33.Text = "梁顶宽"
        Me.TextBox33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TopWidthText
        '
        Me.TopWidthText.Location = New System.Drawing.Point(391, 61)
        Me.TopWidthText.Margin = New System.Windows.Forms.Padding(0)
        Me.TopWidthText.Name = "TopWidthText"
        Me.TopWidthText.Size = New System.Drawing.Size(84, 21)
        Me.TopWidthText.TabIndex = 51
        Me.TopWidthText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox3.Location = New System.Drawing.Point(15, 61)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(60, 21)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.Text = "标准图号"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox7.Location = New System.Drawing.Point(15, 103)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(60, 21)
        Me.TextBox7.TabIndex = 16
        Me.TextBox7.Text = "一期恒载"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T5
        '
        Me.T5.Location = New System.Drawing.Point(288, 81)
        Me.T5.Margin = New System.Windows.Forms.Padding(0)
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(46, 21)
        Me.T5.TabIndex = 17
        Me.T5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T1
        '
        Me.T1.FormattingEnabled = True
        Me.T1.Location = New System.Drawing.Point(75, 61)
        Me.T1.Margin = New System.Windows.Forms.Padding(0)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(155, 20)
        Me.T1.TabIndex = 48
        '
        'T7
        '
        Me.T7.Location = New System.Drawing.Point(75, 102)
        Me.T7.Margin = New System.Windows.Forms.Padding(0)
        Me.T7.Name = "T7"
        Me.T7.Size = New System.Drawing.Size(55, 21)
        Me.T7.TabIndex = 15
        Me.T7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox15.Location = New System.Drawing.Point(230, 82)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(58, 21)
        Me.TextBox15.TabIndex = 18
        Me.TextBox15.Text = "垫石高"
        Me.TextBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboConcrete
        '
        Me.ComboConcrete.FormattingEnabled = True
        Me.ComboConcrete.Location = New System.Drawing.Point(391, 102)
        Me.ComboConcrete.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboConcrete.Name = "ComboConcrete"
        Me.ComboConcrete.Size = New System.Drawing.Size(84, 20)
        Me.ComboConcrete.TabIndex = 46
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox9.Location = New System.Drawing.Point(130, 82)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(54, 21)
        Me.TextBox9.TabIndex = 14
        Me.TextBox9.Text = "支座高"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox8.Location = New System.Drawing.Point(334, 102)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(57, 21)
        Me.TextBox8.TabIndex = 43
        Me.TextBox8.Text = "砼标号"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T8
        '
        Me.T8.Location = New System.Drawing.Point(184, 103)
        Me.T8.Margin = New System.Windows.Forms.Padding(0)
        Me.T8.Name = "T8"
        Me.T8.Size = New System.Drawing.Size(46, 21)
        Me.T8.TabIndex = 19
        Me.T8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox10.Location = New System.Drawing.Point(230, 102)
        Me.TextBox10.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(58, 21)
        Me.TextBox10.TabIndex = 45
        Me.TextBox10.Text = "一侧梁缝"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T4
        '
        Me.T4.Location = New System.Drawing.Point(184, 82)
        Me.T4.Margin = New System.Windows.Forms.Padding(0)
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(46, 21)
        Me.T4.TabIndex = 13
        Me.T4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T8A
        '
        Me.T8A.Location = New System.Drawing.Point(288, 102)
        Me.T8A.Margin = New System.Windows.Forms.Padding(0)
        Me.T8A.Name = "T8A"
        Me.T8A.Size = New System.Drawing.Size(46, 21)
        Me.T8A.TabIndex = 44
        Me.T8A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox13.Location = New System.Drawing.Point(130, 102)
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(54, 21)
        Me.TextBox13.TabIndex = 20
        Me.TextBox13.Text = "二期恒载"
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '分类
        '
        Me.分类.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.分类.Location = New System.Drawing.Point(231, 60)
        Me.分类.Margin = New System.Windows.Forms.Padding(0)
        Me.分类.Name = "分类"
        Me.分类.ReadOnly = True
        Me.分类.Size = New System.Drawing.Size(57, 21)
        Me.分类.TabIndex = 42
        Me.分类.Text = "梁部分类"
        Me.分类.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox11.Location = New System.Drawing.Point(334, 81)
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(57, 21)
        Me.TextBox11.TabIndex = 12
        Me.TextBox11.Text = "施工方法"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T2
        '
        Me.T2.Location = New System.Drawing.Point(288, 60)
        Me.T2.Margin = New System.Windows.Forms.Padding(0)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(46, 21)
        Me.T2.TabIndex = 41
        Me.T2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T6
        '
        Me.T6.FormattingEnabled = True
        Me.T6.Location = New System.Drawing.Point(391, 82)
        Me.T6.Margin = New System.Windows.Forms.Padding(0)
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(84, 20)
        Me.T6.TabIndex = 21
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox5.Location = New System.Drawing.Point(15, 82)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(60, 21)
        Me.TextBox5.TabIndex = 6
        Me.TextBox5.Text = "轨面-梁面"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T3
        '
        Me.T3.Location = New System.Drawing.Point(75, 82)
        Me.T3.Margin = New System.Windows.Forms.Padding(0)
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(55, 21)
        Me.T3.TabIndex = 5
        Me.T3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TextBox2)
        Me.GroupBox6.Controls.Add(Me.rightsidedx)
        Me.GroupBox6.Controls.Add(Me.rightsidedy)
        Me.GroupBox6.Controls.Add(Me.TextBox20)
        Me.GroupBox6.Controls.Add(Me.leftsidedx)
        Me.GroupBox6.Controls.Add(Me.leftsidedy)
        Me.GroupBox6.Controls.Add(Me.TextBox17)
        Me.GroupBox6.Controls.Add(Me.TextRdx)
        Me.GroupBox6.Controls.Add(Me.TextRdy)
        Me.GroupBox6.Controls.Add(Me.TextBox25)
        Me.GroupBox6.Controls.Add(Me.TextRX)
        Me.GroupBox6.Controls.Add(Me.TextBox29)
        Me.GroupBox6.Controls.Add(Me.TextRY)
        Me.GroupBox6.Controls.Add(Me.TextBox31)
        Me.GroupBox6.Controls.Add(Me.TextLdx)
        Me.GroupBox6.Controls.Add(Me.TextBox6)
        Me.GroupBox6.Controls.Add(Me.TextLdy)
        Me.GroupBox6.Controls.Add(Me.TextLX)
        Me.GroupBox6.Controls.Add(Me.TextBox4)
        Me.GroupBox6.Controls.Add(Me.TextLY)
        Me.GroupBox6.Controls.Add(Me.TextBox14)
        Me.GroupBox6.Location = New System.Drawing.Point(21, 379)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(489, 104)
        Me.GroupBox6.TabIndex = 49
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "牛腿尺寸"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox2.Location = New System.Drawing.Point(397, 26)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(77, 21)
        Me.TextBox2.TabIndex = 45
        Me.TextBox2.Text = "端部倒角Dy2"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rightsidedx
        '
        Me.rightsidedx.Location = New System.Drawing.Point(320, 68)
        Me.rightsidedx.Margin = New System.Windows.Forms.Padding(0)
        Me.rightsidedx.Name = "rightsidedx"
        Me.rightsidedx.Size = New System.Drawing.Size(77, 21)
        Me.rightsidedx.TabIndex = 42
        Me.rightsidedx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rightsidedy
        '
        Me.rightsidedy.Location = New System.Drawing.Point(397, 68)
        Me.rightsidedy.Margin = New System.Windows.Forms.Padding(0)
        Me.rightsidedy.Name = "rightsidedy"
        Me.rightsidedy.Size = New System.Drawing.Size(77, 21)
        Me.rightsidedy.TabIndex = 43
        Me.rightsidedy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox20.Location = New System.Drawing.Point(320, 26)
        Me.TextBox20.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Size = New System.Drawing.Size(77, 21)
        Me.TextBox20.TabIndex = 44
        Me.TextBox20.Text = "端部倒角Dx2"
        Me.TextBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'leftsidedx
        '
        Me.leftsidedx.Location = New System.Drawing.Point(320, 47)
        Me.leftsidedx.Margin = New System.Windows.Forms.Padding(0)
        Me.leftsidedx.Name = "leftsidedx"
        Me.leftsidedx.Size = New System.Drawing.Size(77, 21)
        Me.leftsidedx.TabIndex = 40
        Me.leftsidedx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'leftsidedy
        '
        Me.leftsidedy.Location = New System.Drawing.Point(397, 47)
        Me.leftsidedy.Margin = New System.Windows.Forms.Padding(0)
        Me.leftsidedy.Name = "leftsidedy"
        Me.leftsidedy.Size = New System.Drawing.Size(77, 21)
        Me.leftsidedy.TabIndex = 41
        Me.leftsidedy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox17.Location = New System.Drawing.Point(246, 26)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(74, 21)
        Me.TextBox17.TabIndex = 39
        Me.TextBox17.Text = "根部倒角Dy1"
        Me.TextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextRdx
        '
        Me.TextRdx.Location = New System.Drawing.Point(168, 68)
        Me.TextRdx.Margin = New System.Windows.Forms.Padding(0)
        Me.TextRdx.Name = "TextRdx"
        Me.TextRdx.Size = New System.Drawing.Size(78, 21)
        Me.TextRdx.TabIndex = 33
        Me.TextRdx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextRdy
        '
        Me.TextRdy.Location = New System.Drawing.Point(246, 68)
        Me.TextRdy.Margin = New System.Windows.Forms.Padding(0)
        Me.TextRdy.Name = "TextRdy"
        Me.TextRdy.Size = New System.Drawing.Size(74, 21)
        Me.TextRdy.TabIndex = 35
        Me.TextRdy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox25
        '
        Me.TextBox25.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox25.Location = New System.Drawing.Point(168, 26)
        Me.TextBox25.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Size = New System.Drawing.Size(78, 21)
        Me.TextBox25.TabIndex = 36
        Me.TextBox25.Text = "根部倒角Dx1"
        Me.TextBox25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextRX
        '
        Me.TextRX.Location = New System.Drawing.Point(84, 68)
        Me.TextRX.Margin = New System.Windows.Forms.Padding(0)
        Me.TextRX.Name = "TextRX"
        Me.TextRX.Size = New System.Drawing.Size(42, 21)
        Me.TextRX.TabIndex = 29
        Me.TextRX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox29
        '
        Me.TextBox29.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox29.Location = New System.Drawing.Point(22, 68)
        Me.TextBox29.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.ReadOnly = True
        Me.TextBox29.Size = New System.Drawing.Size(62, 21)
        Me.TextBox29.TabIndex = 30
        Me.TextBox29.Text = "右端牛腿"
        Me.TextBox29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextRY
        '
        Me.TextRY.Location = New System.Drawing.Point(126, 68)
        Me.TextRY.Margin = New System.Windows.Forms.Padding(0)
        Me.TextRY.Name = "TextRY"
        Me.TextRY.Size = New System.Drawing.Size(42, 21)
        Me.TextRY.TabIndex = 31
        Me.TextRY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox31
        '
        Me.TextBox31.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox31.Location = New System.Drawing.Point(126, 26)
        Me.TextBox31.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.Size = New System.Drawing.Size(42, 21)
        Me.TextBox31.TabIndex = 32
        Me.TextBox31.Text = "高度H"
        Me.TextBox31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextLdx
        '
        Me.TextLdx.Location = New System.Drawing.Point(168, 47)
        Me.TextLdx.Margin = New System.Windows.Forms.Padding(0)
        Me.TextLdx.Name = "TextLdx"
        Me.TextLdx.Size = New System.Drawing.Size(78, 21)
        Me.TextLdx.TabIndex = 25
        Me.TextLdx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox6.Location = New System.Drawing.Point(84, 26)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(42, 21)
        Me.TextBox6.TabIndex = 26
        Me.TextBox6.Text = "长度L"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextLdy
        '
        Me.TextLdy.Location = New System.Drawing.Point(246, 47)
        Me.TextLdy.Margin = New System.Windows.Forms.Padding(0)
        Me.TextLdy.Name = "TextLdy"
        Me.TextLdy.Size = New System.Drawing.Size(74, 21)
        Me.TextLdy.TabIndex = 27
        Me.TextLdy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextLX
        '
        Me.TextLX.Location = New System.Drawing.Point(84, 47)
        Me.TextLX.Margin = New System.Windows.Forms.Padding(0)
        Me.TextLX.Name = "TextLX"
        Me.TextLX.Size = New System.Drawing.Size(42, 21)
        Me.TextLX.TabIndex = 17
        Me.TextLX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox4.Location = New System.Drawing.Point(22, 47)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(62, 21)
        Me.TextBox4.TabIndex = 18
        Me.TextBox4.Text = "左端牛腿"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextLY
        '
        Me.TextLY.Location = New System.Drawing.Point(126, 47)
        Me.TextLY.Margin = New System.Windows.Forms.Padding(0)
        Me.TextLY.Name = "TextLY"
        Me.TextLY.Size = New System.Drawing.Size(42, 21)
        Me.TextLY.TabIndex = 19
        Me.TextLY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox14.Location = New System.Drawing.Point(22, 26)
        Me.TextBox14.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(62, 21)
        Me.TextBox14.TabIndex = 20
        Me.TextBox14.Text = "位    置"
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button等高)
        Me.GroupBox5.Controls.Add(Me.Button变高)
        Me.GroupBox5.Location = New System.Drawing.Point(21, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(475, 45)
        Me.GroupBox5.TabIndex = 47
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "梁高形式"
        '
        'Button等高
        '
        Me.Button等高.AutoSize = True
        Me.Button等高.BackColor = System.Drawing.Color.Gold
        Me.Button等高.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button等高.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button等高.FlatAppearance.CheckedBackColor = System.Drawing.Color.Yellow
        Me.Button等高.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button等高.Location = New System.Drawing.Point(94, 20)
        Me.Button等高.Name = "Button等高"
        Me.Button等高.Size = New System.Drawing.Size(90, 20)
        Me.Button等高.TabIndex = 26
        Me.Button等高.TabStop = True
        Me.Button等高.Text = "等高度梁"
        Me.Button等高.UseVisualStyleBackColor = False
        '
        'Button变高
        '
        Me.Button变高.AutoSize = True
        Me.Button变高.BackColor = System.Drawing.Color.Cyan
        Me.Button变高.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button变高.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button变高.FlatAppearance.BorderSize = 5
        Me.Button变高.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button变高.Location = New System.Drawing.Point(268, 20)
        Me.Button变高.Name = "Button变高"
        Me.Button变高.Size = New System.Drawing.Size(90, 20)
        Me.Button变高.TabIndex = 25
        Me.Button变高.TabStop = True
        Me.Button变高.Text = "变高度梁"
        Me.Button变高.UseVisualStyleBackColor = False
        '
        '变高度梁输入
        '
        Me.变高度梁输入.Controls.Add(Me.DataGridView1)
        Me.变高度梁输入.Location = New System.Drawing.Point(21, 215)
        Me.变高度梁输入.Name = "变高度梁输入"
        Me.变高度梁输入.Size = New System.Drawing.Size(489, 158)
        Me.变高度梁输入.TabIndex = 27
        Me.变高度梁输入.TabStop = False
        Me.变高度梁输入.Text = "变高度梁纵向数据"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.DataGridView1.Location = New System.Drawing.Point(32, 20)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(405, 132)
        Me.DataGridView1.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "a1"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "a2"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 50
        '
        'Column3
        '
        Me.Column3.HeaderText = "a3"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.HeaderText = "a4"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 50
        '
        'Column5
        '
        Me.Column5.HeaderText = "h1"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 40
        '
        'Column6
        '
        Me.Column6.HeaderText = "h2"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 40
        '
        'Column7
        '
        Me.Column7.HeaderText = "h3"
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 40
        '
        'Column8
        '
        Me.Column8.HeaderText = "梁底曲线"
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 60
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridView7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(525, 566)
        Me.TabPage2.TabIndex = 6
        Me.TabPage2.Text = "施工单元划分"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridView7
        '
        Me.DataGridView7.ColumnHeadersHeight = 32
        Me.DataGridView7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView7.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column21, Me.Column22, Me.Column23, Me.Column24})
        Me.DataGridView7.Location = New System.Drawing.Point(99, 17)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.RowHeadersVisible = False
        Me.DataGridView7.RowTemplate.Height = 23
        Me.DataGridView7.Size = New System.Drawing.Size(320, 538)
        Me.DataGridView7.TabIndex = 2
        '
        'Column21
        '
        Me.Column21.HeaderText = "序号"
        Me.Column21.Name = "Column21"
        Me.Column21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column21.Width = 60
        '
        'Column22
        '
        Me.Column22.HeaderText = "单元长度"
        Me.Column22.Name = "Column22"
        Me.Column22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column22.Width = 80
        '
        'Column23
        '
        Me.Column23.HeaderText = "阶段序号"
        Me.Column23.Name = "Column23"
        Me.Column23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column23.Width = 80
        '
        'Column24
        '
        Me.Column24.HeaderText = "施工时间"
        Me.Column24.Name = "Column24"
        Me.Column24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column24.Width = 80
        '
        'ComboBoxDir
        '
        Me.ComboBoxDir.FormattingEnabled = True
        Me.ComboBoxDir.Location = New System.Drawing.Point(84, 49)
        Me.ComboBoxDir.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxDir.Name = "ComboBoxDir"
        Me.ComboBoxDir.Size = New System.Drawing.Size(211, 20)
        Me.ComboBoxDir.TabIndex = 121
        '
        'TextBoxPath
        '
        Me.TextBoxPath.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBoxPath.Location = New System.Drawing.Point(16, 48)
        Me.TextBoxPath.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxPath.Name = "TextBoxPath"
        Me.TextBoxPath.ReadOnly = True
        Me.TextBoxPath.Size = New System.Drawing.Size(69, 21)
        Me.TextBoxPath.TabIndex = 120
        Me.TextBoxPath.Text = "截面文件夹"
        Me.TextBoxPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '箱梁纵向
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 684)
        Me.Controls.Add(Me.ComboBoxDir)
        Me.Controls.Add(Me.TextBoxPath)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.ButtonDrawVertical)
        Me.Controls.Add(Me.ButtonCopy)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ButtonDel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ComboBeamIndex)
        Me.Controls.Add(Me.T0)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "箱梁纵向"
        Me.Text = "箱梁纵向"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.AutoSelected.ResumeLayout(False)
        Me.AutoSelected.PerformLayout()
        Me.等高度梁输入.ResumeLayout(False)
        Me.等高度梁输入.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.变高度梁输入.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonDrawVertical As System.Windows.Forms.Button
    Friend WithEvents ButtonCopy As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDel As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ComboBeamIndex As System.Windows.Forms.ComboBox
    Friend WithEvents T0 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents AutoSelected As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents MaxSpanNum As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents MinSpanNum As System.Windows.Forms.TextBox
    Friend WithEvents 等高度梁输入 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents D4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents D2 As System.Windows.Forms.TextBox
    Friend WithEvents D3 As System.Windows.Forms.TextBox
    Friend WithEvents D1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonA3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonA2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonA1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TopWidthText As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents T5 As System.Windows.Forms.TextBox
    Friend WithEvents T1 As System.Windows.Forms.ComboBox
    Friend WithEvents T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents ComboConcrete As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents T8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents T4 As System.Windows.Forms.TextBox
    Friend WithEvents T8A As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents 分类 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents T2 As System.Windows.Forms.TextBox
    Friend WithEvents T6 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents T3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents rightsidedx As System.Windows.Forms.TextBox
    Friend WithEvents rightsidedy As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents leftsidedx As System.Windows.Forms.TextBox
    Friend WithEvents leftsidedy As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextRdx As System.Windows.Forms.TextBox
    Friend WithEvents TextRdy As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextRX As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextRY As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextLdx As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextLdy As System.Windows.Forms.TextBox
    Friend WithEvents TextLX As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextLY As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button等高 As System.Windows.Forms.RadioButton
    Friend WithEvents Button变高 As System.Windows.Forms.RadioButton
    Friend WithEvents 变高度梁输入 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView7 As System.Windows.Forms.DataGridView
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComboBoxDir As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxPath As System.Windows.Forms.TextBox
End Class
