<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 箱梁内腔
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TextBox48 = New System.Windows.Forms.TextBox
        Me.ComboBoxNum = New System.Windows.Forms.ComboBox
        Me.ButtonDel2 = New System.Windows.Forms.Button
        Me.ButtonSaveInFile = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextBox56 = New System.Windows.Forms.TextBox
        Me.TextBh = New System.Windows.Forms.TextBox
        Me.TextBdy = New System.Windows.Forms.TextBox
        Me.TextBdx = New System.Windows.Forms.TextBox
        Me.TextBox55 = New System.Windows.Forms.TextBox
        Me.TextBox53 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.ComboInFile = New System.Windows.Forms.ComboBox
        Me.InFile = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.插入一行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.全部删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.全部剪切ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.全部复制ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.粘贴ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.清除当前列ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制当前列ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.粘贴当前列ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.TextBoxPath = New System.Windows.Forms.TextBox
        Me.ComboBoxDir = New System.Windows.Forms.ComboBox
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TextBox48)
        Me.GroupBox6.Controls.Add(Me.ComboBoxNum)
        Me.GroupBox6.Location = New System.Drawing.Point(21, 80)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(144, 49)
        Me.GroupBox6.TabIndex = 114
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "箱梁室数"
        '
        'TextBox48
        '
        Me.TextBox48.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox48.Location = New System.Drawing.Point(7, 17)
        Me.TextBox48.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.ReadOnly = True
        Me.TextBox48.Size = New System.Drawing.Size(52, 21)
        Me.TextBox48.TabIndex = 90
        Me.TextBox48.Text = "箱室数"
        Me.TextBox48.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboBoxNum
        '
        Me.ComboBoxNum.FormattingEnabled = True
        Me.ComboBoxNum.Location = New System.Drawing.Point(59, 18)
        Me.ComboBoxNum.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxNum.Name = "ComboBoxNum"
        Me.ComboBoxNum.Size = New System.Drawing.Size(77, 20)
        Me.ComboBoxNum.TabIndex = 91
        '
        'ButtonDel2
        '
        Me.ButtonDel2.Location = New System.Drawing.Point(337, 51)
        Me.ButtonDel2.Name = "ButtonDel2"
        Me.ButtonDel2.Size = New System.Drawing.Size(56, 23)
        Me.ButtonDel2.TabIndex = 113
        Me.ButtonDel2.Text = "删  除"
        Me.ButtonDel2.UseVisualStyleBackColor = True
        '
        'ButtonSaveInFile
        '
        Me.ButtonSaveInFile.Location = New System.Drawing.Point(340, 23)
        Me.ButtonSaveInFile.Name = "ButtonSaveInFile"
        Me.ButtonSaveInFile.Size = New System.Drawing.Size(53, 23)
        Me.ButtonSaveInFile.TabIndex = 112
        Me.ButtonSaveInFile.Text = "保  存"
        Me.ButtonSaveInFile.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 135)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(439, 235)
        Me.GroupBox3.TabIndex = 110
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "顶板尺寸"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeight = 32
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column9, Me.Column2, Me.Column7, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16})
        Me.DataGridView1.Location = New System.Drawing.Point(15, 17)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.Size = New System.Drawing.Size(403, 200)
        Me.DataGridView1.TabIndex = 112
        '
        'Column1
        '
        Me.Column1.HeaderText = "No"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 32
        '
        'Column9
        '
        Me.Column9.HeaderText = "左侧Dx1"
        Me.Column9.Name = "Column9"
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 35
        '
        'Column2
        '
        Me.Column2.HeaderText = "左侧Dy1"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 35
        '
        'Column7
        '
        Me.Column7.HeaderText = "左侧Dx2"
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 35
        '
        'Column10
        '
        Me.Column10.HeaderText = "左侧Dy2"
        Me.Column10.Name = "Column10"
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 35
        '
        'Column11
        '
        Me.Column11.HeaderText = "左侧h1"
        Me.Column11.Name = "Column11"
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 35
        '
        'Column12
        '
        Me.Column12.HeaderText = "右侧Dx1"
        Me.Column12.Name = "Column12"
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 35
        '
        'Column13
        '
        Me.Column13.HeaderText = "右侧Dy1"
        Me.Column13.Name = "Column13"
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 35
        '
        'Column14
        '
        Me.Column14.HeaderText = "右侧Dx2"
        Me.Column14.Name = "Column14"
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 35
        '
        'Column15
        '
        Me.Column15.HeaderText = "右侧Dy2"
        Me.Column15.Name = "Column15"
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.Width = 35
        '
        'Column16
        '
        Me.Column16.HeaderText = "右侧h2"
        Me.Column16.Name = "Column16"
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Width = 35
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox56)
        Me.GroupBox2.Controls.Add(Me.TextBh)
        Me.GroupBox2.Controls.Add(Me.TextBdy)
        Me.GroupBox2.Controls.Add(Me.TextBdx)
        Me.GroupBox2.Controls.Add(Me.TextBox55)
        Me.GroupBox2.Controls.Add(Me.TextBox53)
        Me.GroupBox2.Location = New System.Drawing.Point(171, 80)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(253, 49)
        Me.GroupBox2.TabIndex = 109
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "底板尺寸"
        '
        'TextBox56
        '
        Me.TextBox56.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox56.Location = New System.Drawing.Point(90, 17)
        Me.TextBox56.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.ReadOnly = True
        Me.TextBox56.Size = New System.Drawing.Size(42, 21)
        Me.TextBox56.TabIndex = 95
        Me.TextBox56.Text = "倒角Y"
        Me.TextBox56.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBh
        '
        Me.TextBh.Location = New System.Drawing.Point(205, 17)
        Me.TextBh.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBh.Name = "TextBh"
        Me.TextBh.Size = New System.Drawing.Size(38, 21)
        Me.TextBh.TabIndex = 97
        Me.TextBh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBdy
        '
        Me.TextBdy.Location = New System.Drawing.Point(132, 17)
        Me.TextBdy.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBdy.Name = "TextBdy"
        Me.TextBdy.Size = New System.Drawing.Size(34, 21)
        Me.TextBdy.TabIndex = 94
        Me.TextBdy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBdx
        '
        Me.TextBdx.Location = New System.Drawing.Point(55, 17)
        Me.TextBdx.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBdx.Name = "TextBdx"
        Me.TextBdx.Size = New System.Drawing.Size(35, 21)
        Me.TextBdx.TabIndex = 95
        Me.TextBdx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox55
        '
        Me.TextBox55.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox55.Location = New System.Drawing.Point(166, 17)
        Me.TextBox55.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.ReadOnly = True
        Me.TextBox55.Size = New System.Drawing.Size(39, 21)
        Me.TextBox55.TabIndex = 94
        Me.TextBox55.Text = "中部厚"
        Me.TextBox55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox53
        '
        Me.TextBox53.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox53.Location = New System.Drawing.Point(11, 17)
        Me.TextBox53.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.ReadOnly = True
        Me.TextBox53.Size = New System.Drawing.Size(44, 21)
        Me.TextBox53.TabIndex = 93
        Me.TextBox53.Text = "倒角X"
        Me.TextBox53.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox2.Location = New System.Drawing.Point(28, 47)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(81, 21)
        Me.TextBox2.TabIndex = 107
        Me.TextBox2.Text = "空腔截面文件"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboInFile
        '
        Me.ComboInFile.FormattingEnabled = True
        Me.ComboInFile.Location = New System.Drawing.Point(109, 47)
        Me.ComboInFile.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboInFile.Name = "ComboInFile"
        Me.ComboInFile.Size = New System.Drawing.Size(201, 20)
        Me.ComboInFile.TabIndex = 106
        '
        'InFile
        '
        Me.InFile.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.InFile.Location = New System.Drawing.Point(109, 46)
        Me.InFile.Margin = New System.Windows.Forms.Padding(0)
        Me.InFile.Name = "InFile"
        Me.InFile.Size = New System.Drawing.Size(185, 21)
        Me.InFile.TabIndex = 108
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
        Me.RichTextBox1.Location = New System.Drawing.Point(432, 97)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(37, 10)
        Me.RichTextBox1.TabIndex = 117
        Me.RichTextBox1.Text = ""
        '
        'TextBoxPath
        '
        Me.TextBoxPath.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBoxPath.Location = New System.Drawing.Point(28, 26)
        Me.TextBoxPath.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxPath.Name = "TextBoxPath"
        Me.TextBoxPath.ReadOnly = True
        Me.TextBoxPath.Size = New System.Drawing.Size(81, 21)
        Me.TextBoxPath.TabIndex = 118
        Me.TextBoxPath.Text = "截面文件夹"
        Me.TextBoxPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboBoxDir
        '
        Me.ComboBoxDir.FormattingEnabled = True
        Me.ComboBoxDir.Location = New System.Drawing.Point(109, 27)
        Me.ComboBoxDir.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxDir.Name = "ComboBoxDir"
        Me.ComboBoxDir.Size = New System.Drawing.Size(201, 20)
        Me.ComboBoxDir.TabIndex = 119
        '
        '箱梁内腔
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 384)
        Me.Controls.Add(Me.ComboBoxDir)
        Me.Controls.Add(Me.TextBoxPath)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.ButtonDel2)
        Me.Controls.Add(Me.ButtonSaveInFile)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.InFile)
        Me.Controls.Add(Me.ComboInFile)
        Me.Name = "箱梁内腔"
        Me.Text = "箱梁内腔"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox48 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxNum As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonDel2 As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveInFile As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox56 As System.Windows.Forms.TextBox
    Friend WithEvents TextBh As System.Windows.Forms.TextBox
    Friend WithEvents TextBdy As System.Windows.Forms.TextBox
    Friend WithEvents TextBdx As System.Windows.Forms.TextBox
    Friend WithEvents TextBox55 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox53 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboInFile As System.Windows.Forms.ComboBox
    Friend WithEvents InFile As System.Windows.Forms.TextBox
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
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBoxPath As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxDir As System.Windows.Forms.ComboBox
End Class
