<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 箱梁横断面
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Button3 = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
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
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.OutFileLookUp = New System.Windows.Forms.Button
        Me.ButtonDel1 = New System.Windows.Forms.Button
        Me.ButtonSaveOutFile = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ComboOutFile = New System.Windows.Forms.ComboBox
        Me.OutFile = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox43 = New System.Windows.Forms.TextBox
        Me.TopIL = New System.Windows.Forms.TextBox
        Me.TextBox45 = New System.Windows.Forms.TextBox
        Me.TopI = New System.Windows.Forms.TextBox
        Me.ComboBoxDir = New System.Windows.Forms.ComboBox
        Me.TextBoxPath = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(227, 9)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(49, 23)
        Me.Button3.TabIndex = 117
        Me.Button3.Text = "关  闭"
        Me.Button3.UseVisualStyleBackColor = True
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
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox15.Location = New System.Drawing.Point(205, 110)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(62, 21)
        Me.TextBox15.TabIndex = 92
        Me.TextBox15.Text = "右　侧"
        Me.TextBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox13.Location = New System.Drawing.Point(145, 110)
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(60, 21)
        Me.TextBox13.TabIndex = 91
        Me.TextBox13.Text = "左 侧"
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGridView4
        '
        Me.DataGridView4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView4.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.ColumnHeadersVisible = False
        Me.DataGridView4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column19, Me.Column20, Me.Column21})
        Me.DataGridView4.Location = New System.Drawing.Point(23, 131)
        Me.DataGridView4.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowHeadersVisible = False
        Me.DataGridView4.RowHeadersWidth = 60
        Me.DataGridView4.RowTemplate.Height = 23
        Me.DataGridView4.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView4.Size = New System.Drawing.Size(244, 455)
        Me.DataGridView4.TabIndex = 90
        '
        'Column19
        '
        Me.Column19.HeaderText = "Column19"
        Me.Column19.Name = "Column19"
        Me.Column19.Width = 120
        '
        'Column20
        '
        Me.Column20.HeaderText = "Column20"
        Me.Column20.Name = "Column20"
        Me.Column20.Width = 60
        '
        'Column21
        '
        Me.Column21.HeaderText = "Column21"
        Me.Column21.Name = "Column21"
        Me.Column21.Width = 60
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox3.Location = New System.Drawing.Point(23, 110)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(122, 21)
        Me.TextBox3.TabIndex = 45
        Me.TextBox3.Text = "部　　位"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OutFileLookUp
        '
        Me.OutFileLookUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OutFileLookUp.Location = New System.Drawing.Point(31, 9)
        Me.OutFileLookUp.Margin = New System.Windows.Forms.Padding(0)
        Me.OutFileLookUp.Name = "OutFileLookUp"
        Me.OutFileLookUp.Size = New System.Drawing.Size(49, 22)
        Me.OutFileLookUp.TabIndex = 128
        Me.OutFileLookUp.Text = "查 找"
        Me.OutFileLookUp.UseVisualStyleBackColor = False
        '
        'ButtonDel1
        '
        Me.ButtonDel1.Location = New System.Drawing.Point(95, 9)
        Me.ButtonDel1.Name = "ButtonDel1"
        Me.ButtonDel1.Size = New System.Drawing.Size(46, 23)
        Me.ButtonDel1.TabIndex = 127
        Me.ButtonDel1.Text = "删 除"
        Me.ButtonDel1.UseVisualStyleBackColor = True
        '
        'ButtonSaveOutFile
        '
        Me.ButtonSaveOutFile.Location = New System.Drawing.Point(160, 9)
        Me.ButtonSaveOutFile.Name = "ButtonSaveOutFile"
        Me.ButtonSaveOutFile.Size = New System.Drawing.Size(47, 23)
        Me.ButtonSaveOutFile.TabIndex = 126
        Me.ButtonSaveOutFile.Text = "保 存"
        Me.ButtonSaveOutFile.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox1.Location = New System.Drawing.Point(23, 79)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(73, 21)
        Me.TextBox1.TabIndex = 124
        Me.TextBox1.Text = "外轮廓文件"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboOutFile
        '
        Me.ComboOutFile.BackColor = System.Drawing.Color.MistyRose
        Me.ComboOutFile.FormattingEnabled = True
        Me.ComboOutFile.Location = New System.Drawing.Point(96, 79)
        Me.ComboOutFile.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboOutFile.Name = "ComboOutFile"
        Me.ComboOutFile.Size = New System.Drawing.Size(178, 20)
        Me.ComboOutFile.TabIndex = 123
        '
        'OutFile
        '
        Me.OutFile.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.OutFile.Location = New System.Drawing.Point(96, 79)
        Me.OutFile.Margin = New System.Windows.Forms.Padding(0)
        Me.OutFile.Name = "OutFile"
        Me.OutFile.Size = New System.Drawing.Size(162, 21)
        Me.OutFile.TabIndex = 125
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox1.Controls.Add(Me.TextBox43)
        Me.GroupBox1.Controls.Add(Me.TopIL)
        Me.GroupBox1.Controls.Add(Me.TextBox45)
        Me.GroupBox1.Controls.Add(Me.TopI)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(12, 597)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(273, 67)
        Me.GroupBox1.TabIndex = 129
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "顶板横坡"
        '
        'TextBox43
        '
        Me.TextBox43.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox43.Location = New System.Drawing.Point(22, 38)
        Me.TextBox43.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.ReadOnly = True
        Me.TextBox43.Size = New System.Drawing.Size(62, 21)
        Me.TextBox43.TabIndex = 87
        Me.TextBox43.Text = "横坡长度"
        Me.TextBox43.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TopIL
        '
        Me.TopIL.Location = New System.Drawing.Point(84, 38)
        Me.TopIL.Margin = New System.Windows.Forms.Padding(0)
        Me.TopIL.Name = "TopIL"
        Me.TopIL.Size = New System.Drawing.Size(169, 21)
        Me.TopIL.TabIndex = 86
        '
        'TextBox45
        '
        Me.TextBox45.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox45.Location = New System.Drawing.Point(22, 17)
        Me.TextBox45.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.ReadOnly = True
        Me.TextBox45.Size = New System.Drawing.Size(62, 21)
        Me.TextBox45.TabIndex = 85
        Me.TextBox45.Text = "顶板横坡"
        Me.TextBox45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TopI
        '
        Me.TopI.Location = New System.Drawing.Point(84, 17)
        Me.TopI.Margin = New System.Windows.Forms.Padding(0)
        Me.TopI.Name = "TopI"
        Me.TopI.Size = New System.Drawing.Size(169, 21)
        Me.TopI.TabIndex = 84
        '
        'ComboBoxDir
        '
        Me.ComboBoxDir.FormattingEnabled = True
        Me.ComboBoxDir.Location = New System.Drawing.Point(104, 59)
        Me.ComboBoxDir.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxDir.Name = "ComboBoxDir"
        Me.ComboBoxDir.Size = New System.Drawing.Size(170, 20)
        Me.ComboBoxDir.TabIndex = 131
        '
        'TextBoxPath
        '
        Me.TextBoxPath.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBoxPath.Location = New System.Drawing.Point(23, 58)
        Me.TextBoxPath.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxPath.Name = "TextBoxPath"
        Me.TextBoxPath.ReadOnly = True
        Me.TextBoxPath.Size = New System.Drawing.Size(81, 21)
        Me.TextBoxPath.TabIndex = 130
        Me.TextBoxPath.Text = "截面文件夹"
        Me.TextBoxPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '箱梁横断面
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 676)
        Me.Controls.Add(Me.ComboBoxDir)
        Me.Controls.Add(Me.TextBoxPath)
        Me.Controls.Add(Me.OutFileLookUp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonDel1)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.ButtonSaveOutFile)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.DataGridView4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ComboOutFile)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.OutFile)
        Me.Name = "箱梁横断面"
        Me.Text = "箱梁横断面"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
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
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents OutFileLookUp As System.Windows.Forms.Button
    Friend WithEvents ButtonDel1 As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveOutFile As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboOutFile As System.Windows.Forms.ComboBox
    Friend WithEvents OutFile As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents TopIL As System.Windows.Forms.TextBox
    Friend WithEvents TextBox45 As System.Windows.Forms.TextBox
    Friend WithEvents TopI As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxDir As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxPath As System.Windows.Forms.TextBox

End Class
