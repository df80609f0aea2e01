<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 横隔板输入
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.钢筋等级 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.q = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GBfileLookup = New System.Windows.Forms.Button()
        Me.ButtonDel3 = New System.Windows.Forms.Button()
        Me.ButtonSaveGBfile = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.GB_h = New System.Windows.Forms.TextBox()
        Me.GB_DX1 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.GB_DY3 = New System.Windows.Forms.TextBox()
        Me.GB_DY1 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.GB_DX2 = New System.Windows.Forms.TextBox()
        Me.GB_DX3 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.GB_DY2 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.ComboGBfile = New System.Windows.Forms.ComboBox()
        Me.GBFile = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.插入一行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全部删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全部剪切ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全部复制ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.粘贴ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.清除当前列ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制当前列ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.粘贴当前列ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboBoxDir = New System.Windows.Forms.ComboBox()
        Me.TextBoxPath = New System.Windows.Forms.TextBox()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TextBox28)
        Me.GroupBox8.Controls.Add(Me.TextBox29)
        Me.GroupBox8.Controls.Add(Me.TextBox31)
        Me.GroupBox8.Controls.Add(Me.TextBox24)
        Me.GroupBox8.Controls.Add(Me.TextBox26)
        Me.GroupBox8.Controls.Add(Me.TextBox27)
        Me.GroupBox8.Controls.Add(Me.TextBox20)
        Me.GroupBox8.Controls.Add(Me.TextBox22)
        Me.GroupBox8.Controls.Add(Me.TextBox23)
        Me.GroupBox8.Controls.Add(Me.TextBox11)
        Me.GroupBox8.Controls.Add(Me.TextBox17)
        Me.GroupBox8.Controls.Add(Me.TextBox18)
        Me.GroupBox8.Controls.Add(Me.TextBox7)
        Me.GroupBox8.Controls.Add(Me.TextBox5)
        Me.GroupBox8.Controls.Add(Me.TextBox9)
        Me.GroupBox8.Controls.Add(Me.TextBox10)
        Me.GroupBox8.Controls.Add(Me.TextBox12)
        Me.GroupBox8.Controls.Add(Me.TextBox21)
        Me.GroupBox8.Location = New System.Drawing.Point(43, 202)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(375, 157)
        Me.GroupBox8.TabIndex = 115
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "隔板尺寸"
        '
        'TextBox28
        '
        Me.TextBox28.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox28.Location = New System.Drawing.Point(50, 122)
        Me.TextBox28.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.ReadOnly = True
        Me.TextBox28.Size = New System.Drawing.Size(90, 21)
        Me.TextBox28.TabIndex = 109
        Me.TextBox28.Text = "底部斜度"
        Me.TextBox28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(140, 122)
        Me.TextBox29.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(80, 21)
        Me.TextBox29.TabIndex = 107
        Me.TextBox29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(220, 122)
        Me.TextBox31.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(80, 21)
        Me.TextBox31.TabIndex = 108
        Me.TextBox31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox24.Location = New System.Drawing.Point(50, 101)
        Me.TextBox24.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(90, 21)
        Me.TextBox24.TabIndex = 106
        Me.TextBox24.Text = "跟部厚"
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(140, 101)
        Me.TextBox26.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(80, 21)
        Me.TextBox26.TabIndex = 104
        Me.TextBox26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(220, 101)
        Me.TextBox27.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(80, 21)
        Me.TextBox27.TabIndex = 105
        Me.TextBox27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox20.Location = New System.Drawing.Point(50, 80)
        Me.TextBox20.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Size = New System.Drawing.Size(90, 21)
        Me.TextBox20.TabIndex = 103
        Me.TextBox20.Text = "端部厚"
        Me.TextBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(140, 80)
        Me.TextBox22.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(80, 21)
        Me.TextBox22.TabIndex = 101
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(220, 80)
        Me.TextBox23.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(80, 21)
        Me.TextBox23.TabIndex = 102
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox11.Location = New System.Drawing.Point(50, 59)
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(90, 21)
        Me.TextBox11.TabIndex = 100
        Me.TextBox11.Text = "至梁底距离"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(140, 59)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(80, 21)
        Me.TextBox17.TabIndex = 98
        Me.TextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(220, 59)
        Me.TextBox18.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(80, 21)
        Me.TextBox18.TabIndex = 99
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox7.Location = New System.Drawing.Point(50, 38)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(90, 21)
        Me.TextBox7.TabIndex = 97
        Me.TextBox7.Text = "至梁中距离"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox5.Location = New System.Drawing.Point(50, 17)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(90, 21)
        Me.TextBox5.TabIndex = 87
        Me.TextBox5.Text = "隔板伸出"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(140, 38)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(80, 21)
        Me.TextBox9.TabIndex = 88
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox10.Location = New System.Drawing.Point(140, 17)
        Me.TextBox10.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(80, 21)
        Me.TextBox10.TabIndex = 89
        Me.TextBox10.Text = "左边腹板外侧"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(220, 38)
        Me.TextBox12.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(80, 21)
        Me.TextBox12.TabIndex = 90
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox21
        '
        Me.TextBox21.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox21.Location = New System.Drawing.Point(220, 17)
        Me.TextBox21.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(80, 21)
        Me.TextBox21.TabIndex = 92
        Me.TextBox21.Text = "右边腹板外侧"
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.DataGridView3)
        Me.GroupBox7.Location = New System.Drawing.Point(28, 365)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(436, 257)
        Me.GroupBox7.TabIndex = 114
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "孔洞尺寸"
        '
        'DataGridView3
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView3.ColumnHeadersHeight = 32
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.钢筋等级, Me.q, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column8, Me.Column17, Me.Column18})
        Me.DataGridView3.Location = New System.Drawing.Point(7, 20)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.RowTemplate.Height = 23
        Me.DataGridView3.Size = New System.Drawing.Size(423, 227)
        Me.DataGridView3.TabIndex = 0
        '
        '钢筋等级
        '
        Me.钢筋等级.FillWeight = 30.0!
        Me.钢筋等级.HeaderText = "孔洞号"
        Me.钢筋等级.Name = "钢筋等级"
        Me.钢筋等级.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.钢筋等级.Width = 40
        '
        'q
        '
        Me.q.HeaderText = "洞中至梁中"
        Me.q.Name = "q"
        Me.q.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.q.Width = 45
        '
        'Column3
        '
        Me.Column3.HeaderText = "洞底至底板"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 45
        '
        'Column4
        '
        Me.Column4.HeaderText = "洞宽B"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 45
        '
        'Column5
        '
        Me.Column5.HeaderText = "洞高H"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 45
        '
        'Column6
        '
        Me.Column6.HeaderText = "上倒角DX"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 45
        '
        'Column8
        '
        Me.Column8.HeaderText = "上倒角DY"
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 45
        '
        'Column17
        '
        Me.Column17.HeaderText = "下倒角DX"
        Me.Column17.Name = "Column17"
        Me.Column17.Width = 45
        '
        'Column18
        '
        Me.Column18.HeaderText = "下倒角DY"
        Me.Column18.Name = "Column18"
        Me.Column18.Width = 45
        '
        'GBfileLookup
        '
        Me.GBfileLookup.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBfileLookup.Location = New System.Drawing.Point(63, 10)
        Me.GBfileLookup.Margin = New System.Windows.Forms.Padding(0)
        Me.GBfileLookup.Name = "GBfileLookup"
        Me.GBfileLookup.Size = New System.Drawing.Size(49, 24)
        Me.GBfileLookup.TabIndex = 113
        Me.GBfileLookup.Text = "查 找"
        Me.GBfileLookup.UseVisualStyleBackColor = False
        '
        'ButtonDel3
        '
        Me.ButtonDel3.Location = New System.Drawing.Point(125, 10)
        Me.ButtonDel3.Name = "ButtonDel3"
        Me.ButtonDel3.Size = New System.Drawing.Size(56, 23)
        Me.ButtonDel3.TabIndex = 112
        Me.ButtonDel3.Text = "删  除"
        Me.ButtonDel3.UseVisualStyleBackColor = True
        '
        'ButtonSaveGBfile
        '
        Me.ButtonSaveGBfile.Location = New System.Drawing.Point(186, 10)
        Me.ButtonSaveGBfile.Name = "ButtonSaveGBfile"
        Me.ButtonSaveGBfile.Size = New System.Drawing.Size(59, 23)
        Me.ButtonSaveGBfile.TabIndex = 111
        Me.ButtonSaveGBfile.Text = "保  存"
        Me.ButtonSaveGBfile.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBox16)
        Me.GroupBox5.Controls.Add(Me.GB_h)
        Me.GroupBox5.Controls.Add(Me.GB_DX1)
        Me.GroupBox5.Controls.Add(Me.TextBox19)
        Me.GroupBox5.Controls.Add(Me.GB_DY3)
        Me.GroupBox5.Controls.Add(Me.GB_DY1)
        Me.GroupBox5.Controls.Add(Me.TextBox30)
        Me.GroupBox5.Controls.Add(Me.GB_DX2)
        Me.GroupBox5.Controls.Add(Me.GB_DX3)
        Me.GroupBox5.Controls.Add(Me.TextBox25)
        Me.GroupBox5.Controls.Add(Me.GB_DY2)
        Me.GroupBox5.Location = New System.Drawing.Point(43, 110)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(375, 86)
        Me.GroupBox5.TabIndex = 110
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "隔板尺寸"
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox16.Location = New System.Drawing.Point(37, 29)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(63, 21)
        Me.TextBox16.TabIndex = 87
        Me.TextBox16.Text = "隔板厚"
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GB_h
        '
        Me.GB_h.Location = New System.Drawing.Point(37, 50)
        Me.GB_h.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_h.Name = "GB_h"
        Me.GB_h.Size = New System.Drawing.Size(63, 21)
        Me.GB_h.TabIndex = 86
        Me.GB_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GB_DX1
        '
        Me.GB_DX1.Location = New System.Drawing.Point(100, 50)
        Me.GB_DX1.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_DX1.Name = "GB_DX1"
        Me.GB_DX1.Size = New System.Drawing.Size(40, 21)
        Me.GB_DX1.TabIndex = 88
        Me.GB_DX1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox19.Location = New System.Drawing.Point(100, 29)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(80, 21)
        Me.TextBox19.TabIndex = 89
        Me.TextBox19.Text = "与顶板倒角"
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GB_DY3
        '
        Me.GB_DY3.Location = New System.Drawing.Point(300, 50)
        Me.GB_DY3.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_DY3.Name = "GB_DY3"
        Me.GB_DY3.Size = New System.Drawing.Size(40, 21)
        Me.GB_DY3.TabIndex = 96
        Me.GB_DY3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GB_DY1
        '
        Me.GB_DY1.Location = New System.Drawing.Point(140, 50)
        Me.GB_DY1.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_DY1.Name = "GB_DY1"
        Me.GB_DY1.Size = New System.Drawing.Size(40, 21)
        Me.GB_DY1.TabIndex = 90
        Me.GB_DY1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox30
        '
        Me.TextBox30.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox30.Location = New System.Drawing.Point(260, 29)
        Me.TextBox30.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.ReadOnly = True
        Me.TextBox30.Size = New System.Drawing.Size(80, 21)
        Me.TextBox30.TabIndex = 95
        Me.TextBox30.Text = "与腹板倒角"
        Me.TextBox30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GB_DX2
        '
        Me.GB_DX2.Location = New System.Drawing.Point(180, 50)
        Me.GB_DX2.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_DX2.Name = "GB_DX2"
        Me.GB_DX2.Size = New System.Drawing.Size(40, 21)
        Me.GB_DX2.TabIndex = 91
        Me.GB_DX2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GB_DX3
        '
        Me.GB_DX3.Location = New System.Drawing.Point(260, 50)
        Me.GB_DX3.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_DX3.Name = "GB_DX3"
        Me.GB_DX3.Size = New System.Drawing.Size(40, 21)
        Me.GB_DX3.TabIndex = 94
        Me.GB_DX3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox25
        '
        Me.TextBox25.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox25.Location = New System.Drawing.Point(180, 29)
        Me.TextBox25.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Size = New System.Drawing.Size(80, 21)
        Me.TextBox25.TabIndex = 92
        Me.TextBox25.Text = "与底板倒角"
        Me.TextBox25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GB_DY2
        '
        Me.GB_DY2.Location = New System.Drawing.Point(220, 50)
        Me.GB_DY2.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_DY2.Name = "GB_DY2"
        Me.GB_DY2.Size = New System.Drawing.Size(40, 21)
        Me.GB_DY2.TabIndex = 93
        Me.GB_DY2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox8.Location = New System.Drawing.Point(35, 77)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(65, 21)
        Me.TextBox8.TabIndex = 108
        Me.TextBox8.Text = "隔板文件"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboGBfile
        '
        Me.ComboGBfile.FormattingEnabled = True
        Me.ComboGBfile.Location = New System.Drawing.Point(100, 77)
        Me.ComboGBfile.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboGBfile.Name = "ComboGBfile"
        Me.ComboGBfile.Size = New System.Drawing.Size(318, 20)
        Me.ComboGBfile.TabIndex = 107
        '
        'GBFile
        '
        Me.GBFile.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GBFile.Location = New System.Drawing.Point(100, 77)
        Me.GBFile.Margin = New System.Windows.Forms.Padding(0)
        Me.GBFile.Name = "GBFile"
        Me.GBFile.Size = New System.Drawing.Size(302, 21)
        Me.GBFile.TabIndex = 109
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.插入一行ToolStripMenuItem, Me.删除ToolStripMenuItem, Me.全部删除ToolStripMenuItem, Me.ToolStripMenuItem1, Me.全部剪切ToolStripMenuItem, Me.全部复制ToolStripMenuItem, Me.粘贴ToolStripMenuItem, Me.ToolStripMenuItem2, Me.清除当前列ToolStripMenuItem, Me.复制当前列ToolStripMenuItem, Me.粘贴当前列ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(140, 214)
        '
        '插入一行ToolStripMenuItem
        '
        Me.插入一行ToolStripMenuItem.Name = "插入一行ToolStripMenuItem"
        Me.插入一行ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.插入一行ToolStripMenuItem.Text = "插入一行"
        '
        '删除ToolStripMenuItem
        '
        Me.删除ToolStripMenuItem.Name = "删除ToolStripMenuItem"
        Me.删除ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.删除ToolStripMenuItem.Text = "删除指定行"
        '
        '全部删除ToolStripMenuItem
        '
        Me.全部删除ToolStripMenuItem.Name = "全部删除ToolStripMenuItem"
        Me.全部删除ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.全部删除ToolStripMenuItem.Text = "全部删除"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(136, 6)
        '
        '全部剪切ToolStripMenuItem
        '
        Me.全部剪切ToolStripMenuItem.Name = "全部剪切ToolStripMenuItem"
        Me.全部剪切ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.全部剪切ToolStripMenuItem.Text = "全部剪切"
        '
        '全部复制ToolStripMenuItem
        '
        Me.全部复制ToolStripMenuItem.Name = "全部复制ToolStripMenuItem"
        Me.全部复制ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.全部复制ToolStripMenuItem.Text = "全部复制"
        '
        '粘贴ToolStripMenuItem
        '
        Me.粘贴ToolStripMenuItem.Name = "粘贴ToolStripMenuItem"
        Me.粘贴ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.粘贴ToolStripMenuItem.Text = "全部粘贴"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(136, 6)
        '
        '清除当前列ToolStripMenuItem
        '
        Me.清除当前列ToolStripMenuItem.Name = "清除当前列ToolStripMenuItem"
        Me.清除当前列ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.清除当前列ToolStripMenuItem.Text = "清除当前列"
        '
        '复制当前列ToolStripMenuItem
        '
        Me.复制当前列ToolStripMenuItem.Name = "复制当前列ToolStripMenuItem"
        Me.复制当前列ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.复制当前列ToolStripMenuItem.Text = "复制当前列"
        '
        '粘贴当前列ToolStripMenuItem
        '
        Me.粘贴当前列ToolStripMenuItem.Name = "粘贴当前列ToolStripMenuItem"
        Me.粘贴当前列ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.粘贴当前列ToolStripMenuItem.Text = "粘贴当前列"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(417, 119)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(37, 10)
        Me.RichTextBox1.TabIndex = 117
        Me.RichTextBox1.Text = ""
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(277, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(59, 23)
        Me.Button1.TabIndex = 121
        Me.Button1.Text = "关　闭"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBoxDir
        '
        Me.ComboBoxDir.FormattingEnabled = True
        Me.ComboBoxDir.Location = New System.Drawing.Point(100, 57)
        Me.ComboBoxDir.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxDir.Name = "ComboBoxDir"
        Me.ComboBoxDir.Size = New System.Drawing.Size(201, 20)
        Me.ComboBoxDir.TabIndex = 123
        '
        'TextBoxPath
        '
        Me.TextBoxPath.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBoxPath.Location = New System.Drawing.Point(19, 56)
        Me.TextBoxPath.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxPath.Name = "TextBoxPath"
        Me.TextBoxPath.ReadOnly = True
        Me.TextBoxPath.Size = New System.Drawing.Size(81, 21)
        Me.TextBoxPath.TabIndex = 122
        Me.TextBoxPath.Text = "截面文件夹"
        Me.TextBoxPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '横隔板输入
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 619)
        Me.Controls.Add(Me.ComboBoxDir)
        Me.Controls.Add(Me.TextBoxPath)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GBfileLookup)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.ButtonDel3)
        Me.Controls.Add(Me.ButtonSaveGBfile)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GBFile)
        Me.Controls.Add(Me.ComboGBfile)
        Me.Name = "横隔板输入"
        Me.Text = "横隔板输入"
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents 钢筋等级 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents q As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GBfileLookup As System.Windows.Forms.Button
    Friend WithEvents ButtonDel3 As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveGBfile As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents GB_h As System.Windows.Forms.TextBox
    Friend WithEvents GB_DX1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents GB_DY3 As System.Windows.Forms.TextBox
    Friend WithEvents GB_DY1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents GB_DX2 As System.Windows.Forms.TextBox
    Friend WithEvents GB_DX3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents GB_DY2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents ComboGBfile As System.Windows.Forms.ComboBox
    Friend WithEvents GBFile As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 插入一行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全部删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全部剪切ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全部复制ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 清除当前列ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制当前列ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴当前列ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxDir As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxPath As System.Windows.Forms.TextBox
End Class
