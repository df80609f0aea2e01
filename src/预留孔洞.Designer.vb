<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 预留孔洞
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.LeftArmHoleX = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.RightArmHoleX = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.ArmHoleRadius = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.WorkerHoleRightX = New System.Windows.Forms.TextBox()
        Me.WorkerHoleRadius = New System.Windows.Forms.TextBox()
        Me.TextBox58 = New System.Windows.Forms.TextBox()
        Me.WorkerHoleY = New System.Windows.Forms.TextBox()
        Me.TextBox48 = New System.Windows.Forms.TextBox()
        Me.WorkerHoleLeftX = New System.Windows.Forms.TextBox()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.WaterHoleRadius = New System.Windows.Forms.TextBox()
        Me.TextBox46 = New System.Windows.Forms.TextBox()
        Me.WaterHoleX = New System.Windows.Forms.TextBox()
        Me.WaterHoleY = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.WindHoleRadius = New System.Windows.Forms.TextBox()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.WindHoleSpace = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.WindHoleY = New System.Windows.Forms.TextBox()
        Me.GroupBox10.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox10.Controls.Add(Me.DataGridView6)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Red
        Me.GroupBox10.Location = New System.Drawing.Point(23, 304)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(468, 259)
        Me.GroupBox10.TabIndex = 54
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "其它孔洞"
        '
        'DataGridView6
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView6.ColumnHeadersHeight = 30
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView6.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column13, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column20})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView6.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView6.Location = New System.Drawing.Point(13, 20)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.RowHeadersVisible = False
        Me.DataGridView6.RowTemplate.Height = 23
        Me.DataGridView6.Size = New System.Drawing.Size(440, 233)
        Me.DataGridView6.TabIndex = 0
        '
        'Column9
        '
        Me.Column9.HeaderText = "孔洞名称"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 60
        '
        'Column13
        '
        Me.Column13.HeaderText = "宽度"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 40
        '
        'Column15
        '
        Me.Column15.HeaderText = "高度"
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 40
        '
        'Column16
        '
        Me.Column16.HeaderText = "距梁端"
        Me.Column16.Name = "Column16"
        Me.Column16.Width = 60
        '
        'Column17
        '
        Me.Column17.HeaderText = "至梁中线"
        Me.Column17.Name = "Column17"
        Me.Column17.Width = 60
        '
        'Column18
        '
        Me.Column18.HeaderText = "个数"
        Me.Column18.Name = "Column18"
        Me.Column18.Width = 40
        '
        'Column19
        '
        Me.Column19.HeaderText = "纵向间距"
        Me.Column19.Name = "Column19"
        Me.Column19.Width = 60
        '
        'Column20
        '
        Me.Column20.HeaderText = "横向间距"
        Me.Column20.Name = "Column20"
        Me.Column20.Width = 60
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox9.Controls.Add(Me.LeftArmHoleX)
        Me.GroupBox9.Controls.Add(Me.TextBox30)
        Me.GroupBox9.Controls.Add(Me.RightArmHoleX)
        Me.GroupBox9.Controls.Add(Me.TextBox32)
        Me.GroupBox9.Controls.Add(Me.ArmHoleRadius)
        Me.GroupBox9.Controls.Add(Me.TextBox21)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Red
        Me.GroupBox9.Location = New System.Drawing.Point(23, 25)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(468, 49)
        Me.GroupBox9.TabIndex = 53
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "悬臂滴水槽"
        '
        'LeftArmHoleX
        '
        Me.LeftArmHoleX.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.LeftArmHoleX.Location = New System.Drawing.Point(98, 17)
        Me.LeftArmHoleX.Margin = New System.Windows.Forms.Padding(0)
        Me.LeftArmHoleX.Name = "LeftArmHoleX"
        Me.LeftArmHoleX.Size = New System.Drawing.Size(72, 21)
        Me.LeftArmHoleX.TabIndex = 60
        '
        'TextBox30
        '
        Me.TextBox30.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox30.Location = New System.Drawing.Point(170, 17)
        Me.TextBox30.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.ReadOnly = True
        Me.TextBox30.Size = New System.Drawing.Size(81, 21)
        Me.TextBox30.TabIndex = 59
        Me.TextBox30.Text = "距右悬臂边缘"
        Me.TextBox30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RightArmHoleX
        '
        Me.RightArmHoleX.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.RightArmHoleX.Location = New System.Drawing.Point(251, 17)
        Me.RightArmHoleX.Margin = New System.Windows.Forms.Padding(0)
        Me.RightArmHoleX.Name = "RightArmHoleX"
        Me.RightArmHoleX.Size = New System.Drawing.Size(72, 21)
        Me.RightArmHoleX.TabIndex = 58
        '
        'TextBox32
        '
        Me.TextBox32.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox32.Enabled = False
        Me.TextBox32.Location = New System.Drawing.Point(323, 17)
        Me.TextBox32.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.ReadOnly = True
        Me.TextBox32.Size = New System.Drawing.Size(73, 21)
        Me.TextBox32.TabIndex = 52
        Me.TextBox32.Text = "直  径(m)"
        Me.TextBox32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ArmHoleRadius
        '
        Me.ArmHoleRadius.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ArmHoleRadius.Location = New System.Drawing.Point(396, 17)
        Me.ArmHoleRadius.Margin = New System.Windows.Forms.Padding(0)
        Me.ArmHoleRadius.Name = "ArmHoleRadius"
        Me.ArmHoleRadius.Size = New System.Drawing.Size(57, 21)
        Me.ArmHoleRadius.TabIndex = 51
        '
        'TextBox21
        '
        Me.TextBox21.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox21.Location = New System.Drawing.Point(16, 17)
        Me.TextBox21.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(82, 21)
        Me.TextBox21.TabIndex = 49
        Me.TextBox21.Text = "距左悬臂边缘"
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox8.Controls.Add(Me.WorkerHoleRightX)
        Me.GroupBox8.Controls.Add(Me.WorkerHoleRadius)
        Me.GroupBox8.Controls.Add(Me.TextBox58)
        Me.GroupBox8.Controls.Add(Me.WorkerHoleY)
        Me.GroupBox8.Controls.Add(Me.TextBox48)
        Me.GroupBox8.Controls.Add(Me.WorkerHoleLeftX)
        Me.GroupBox8.Controls.Add(Me.TextBox51)
        Me.GroupBox8.Controls.Add(Me.TextBox52)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Red
        Me.GroupBox8.Location = New System.Drawing.Point(23, 220)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(468, 78)
        Me.GroupBox8.TabIndex = 52
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "进人洞"
        '
        'WorkerHoleRightX
        '
        Me.WorkerHoleRightX.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.WorkerHoleRightX.Location = New System.Drawing.Point(166, 38)
        Me.WorkerHoleRightX.Margin = New System.Windows.Forms.Padding(0)
        Me.WorkerHoleRightX.Name = "WorkerHoleRightX"
        Me.WorkerHoleRightX.Size = New System.Drawing.Size(69, 21)
        Me.WorkerHoleRightX.TabIndex = 71
        '
        'WorkerHoleRadius
        '
        Me.WorkerHoleRadius.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.WorkerHoleRadius.Location = New System.Drawing.Point(323, 38)
        Me.WorkerHoleRadius.Margin = New System.Windows.Forms.Padding(0)
        Me.WorkerHoleRadius.Name = "WorkerHoleRadius"
        Me.WorkerHoleRadius.Size = New System.Drawing.Size(64, 21)
        Me.WorkerHoleRadius.TabIndex = 70
        '
        'TextBox58
        '
        Me.TextBox58.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox58.Location = New System.Drawing.Point(66, 38)
        Me.TextBox58.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.ReadOnly = True
        Me.TextBox58.Size = New System.Drawing.Size(100, 21)
        Me.TextBox58.TabIndex = 68
        Me.TextBox58.Text = "距梁右端"
        Me.TextBox58.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WorkerHoleY
        '
        Me.WorkerHoleY.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.WorkerHoleY.Location = New System.Drawing.Point(322, 17)
        Me.WorkerHoleY.Margin = New System.Windows.Forms.Padding(0)
        Me.WorkerHoleY.Name = "WorkerHoleY"
        Me.WorkerHoleY.Size = New System.Drawing.Size(65, 21)
        Me.WorkerHoleY.TabIndex = 67
        '
        'TextBox48
        '
        Me.TextBox48.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox48.Location = New System.Drawing.Point(234, 17)
        Me.TextBox48.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.ReadOnly = True
        Me.TextBox48.Size = New System.Drawing.Size(89, 21)
        Me.TextBox48.TabIndex = 66
        Me.TextBox48.Text = "距左梁中线"
        Me.TextBox48.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WorkerHoleLeftX
        '
        Me.WorkerHoleLeftX.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.WorkerHoleLeftX.Location = New System.Drawing.Point(166, 17)
        Me.WorkerHoleLeftX.Margin = New System.Windows.Forms.Padding(0)
        Me.WorkerHoleLeftX.Name = "WorkerHoleLeftX"
        Me.WorkerHoleLeftX.Size = New System.Drawing.Size(69, 21)
        Me.WorkerHoleLeftX.TabIndex = 65
        '
        'TextBox51
        '
        Me.TextBox51.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox51.Location = New System.Drawing.Point(234, 38)
        Me.TextBox51.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.ReadOnly = True
        Me.TextBox51.Size = New System.Drawing.Size(89, 21)
        Me.TextBox51.TabIndex = 63
        Me.TextBox51.Text = "直  径(m)"
        Me.TextBox51.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox52
        '
        Me.TextBox52.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox52.Location = New System.Drawing.Point(66, 17)
        Me.TextBox52.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.ReadOnly = True
        Me.TextBox52.Size = New System.Drawing.Size(100, 21)
        Me.TextBox52.TabIndex = 62
        Me.TextBox52.Text = "距梁左端"
        Me.TextBox52.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox7.Controls.Add(Me.WaterHoleRadius)
        Me.GroupBox7.Controls.Add(Me.TextBox46)
        Me.GroupBox7.Controls.Add(Me.WaterHoleX)
        Me.GroupBox7.Controls.Add(Me.WaterHoleY)
        Me.GroupBox7.Controls.Add(Me.TextBox36)
        Me.GroupBox7.Controls.Add(Me.TextBox37)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Red
        Me.GroupBox7.Location = New System.Drawing.Point(23, 135)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(468, 79)
        Me.GroupBox7.TabIndex = 51
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "泄水孔"
        '
        'WaterHoleRadius
        '
        Me.WaterHoleRadius.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.WaterHoleRadius.Location = New System.Drawing.Point(387, 39)
        Me.WaterHoleRadius.Margin = New System.Windows.Forms.Padding(0)
        Me.WaterHoleRadius.Name = "WaterHoleRadius"
        Me.WaterHoleRadius.Size = New System.Drawing.Size(66, 21)
        Me.WaterHoleRadius.TabIndex = 60
        '
        'TextBox46
        '
        Me.TextBox46.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox46.Enabled = False
        Me.TextBox46.Location = New System.Drawing.Point(17, 39)
        Me.TextBox46.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.ReadOnly = True
        Me.TextBox46.Size = New System.Drawing.Size(95, 21)
        Me.TextBox46.TabIndex = 59
        Me.TextBox46.Text = "距隔板倒角边缘"
        Me.TextBox46.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WaterHoleX
        '
        Me.WaterHoleX.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.WaterHoleX.Location = New System.Drawing.Point(258, 39)
        Me.WaterHoleX.Margin = New System.Windows.Forms.Padding(0)
        Me.WaterHoleX.Name = "WaterHoleX"
        Me.WaterHoleX.Size = New System.Drawing.Size(63, 21)
        Me.WaterHoleX.TabIndex = 58
        '
        'WaterHoleY
        '
        Me.WaterHoleY.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.WaterHoleY.Location = New System.Drawing.Point(112, 39)
        Me.WaterHoleY.Margin = New System.Windows.Forms.Padding(0)
        Me.WaterHoleY.Name = "WaterHoleY"
        Me.WaterHoleY.Size = New System.Drawing.Size(54, 21)
        Me.WaterHoleY.TabIndex = 57
        '
        'TextBox36
        '
        Me.TextBox36.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox36.Enabled = False
        Me.TextBox36.Location = New System.Drawing.Point(321, 39)
        Me.TextBox36.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.ReadOnly = True
        Me.TextBox36.Size = New System.Drawing.Size(66, 21)
        Me.TextBox36.TabIndex = 56
        Me.TextBox36.Text = "直  径(m)"
        Me.TextBox36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox37
        '
        Me.TextBox37.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox37.Enabled = False
        Me.TextBox37.Location = New System.Drawing.Point(166, 39)
        Me.TextBox37.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.Size = New System.Drawing.Size(93, 21)
        Me.TextBox37.TabIndex = 55
        Me.TextBox37.Text = "距腹板倒角边缘"
        Me.TextBox37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox2.Controls.Add(Me.TextBox24)
        Me.GroupBox2.Controls.Add(Me.WindHoleRadius)
        Me.GroupBox2.Controls.Add(Me.TextBox43)
        Me.GroupBox2.Controls.Add(Me.WindHoleSpace)
        Me.GroupBox2.Controls.Add(Me.TextBox41)
        Me.GroupBox2.Controls.Add(Me.WindHoleY)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Red
        Me.GroupBox2.Location = New System.Drawing.Point(23, 80)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(468, 49)
        Me.GroupBox2.TabIndex = 50
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "通风孔"
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox24.Location = New System.Drawing.Point(16, 17)
        Me.TextBox24.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(82, 21)
        Me.TextBox24.TabIndex = 60
        Me.TextBox24.Text = "通风孔高度"
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WindHoleRadius
        '
        Me.WindHoleRadius.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.WindHoleRadius.Location = New System.Drawing.Point(396, 17)
        Me.WindHoleRadius.Margin = New System.Windows.Forms.Padding(0)
        Me.WindHoleRadius.Name = "WindHoleRadius"
        Me.WindHoleRadius.Size = New System.Drawing.Size(57, 21)
        Me.WindHoleRadius.TabIndex = 59
        '
        'TextBox43
        '
        Me.TextBox43.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox43.Enabled = False
        Me.TextBox43.Location = New System.Drawing.Point(323, 17)
        Me.TextBox43.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.ReadOnly = True
        Me.TextBox43.Size = New System.Drawing.Size(73, 21)
        Me.TextBox43.TabIndex = 58
        Me.TextBox43.Text = "直  径(m)"
        Me.TextBox43.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WindHoleSpace
        '
        Me.WindHoleSpace.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.WindHoleSpace.Location = New System.Drawing.Point(251, 17)
        Me.WindHoleSpace.Margin = New System.Windows.Forms.Padding(0)
        Me.WindHoleSpace.Name = "WindHoleSpace"
        Me.WindHoleSpace.Size = New System.Drawing.Size(72, 21)
        Me.WindHoleSpace.TabIndex = 57
        '
        'TextBox41
        '
        Me.TextBox41.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox41.Location = New System.Drawing.Point(170, 17)
        Me.TextBox41.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.ReadOnly = True
        Me.TextBox41.Size = New System.Drawing.Size(81, 21)
        Me.TextBox41.TabIndex = 56
        Me.TextBox41.Text = "纵向间距"
        Me.TextBox41.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WindHoleY
        '
        Me.WindHoleY.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.WindHoleY.Location = New System.Drawing.Point(98, 17)
        Me.WindHoleY.Margin = New System.Windows.Forms.Padding(0)
        Me.WindHoleY.Name = "WindHoleY"
        Me.WindHoleY.Size = New System.Drawing.Size(72, 21)
        Me.WindHoleY.TabIndex = 55
        '
        '预留孔洞
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 589)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "预留孔洞"
        Me.Text = "预留孔洞"
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents LeftArmHoleX As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents RightArmHoleX As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents ArmHoleRadius As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents WorkerHoleRightX As System.Windows.Forms.TextBox
    Friend WithEvents WorkerHoleRadius As System.Windows.Forms.TextBox
    Friend WithEvents TextBox58 As System.Windows.Forms.TextBox
    Friend WithEvents WorkerHoleY As System.Windows.Forms.TextBox
    Friend WithEvents TextBox48 As System.Windows.Forms.TextBox
    Friend WithEvents WorkerHoleLeftX As System.Windows.Forms.TextBox
    Friend WithEvents TextBox51 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox52 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents WaterHoleRadius As System.Windows.Forms.TextBox
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox
    Friend WithEvents WaterHoleX As System.Windows.Forms.TextBox
    Friend WithEvents WaterHoleY As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents WindHoleRadius As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents WindHoleSpace As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents WindHoleY As System.Windows.Forms.TextBox
End Class
