<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 腹板尺寸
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GBfileLookup = New System.Windows.Forms.Button()
        Me.ButtonDel3 = New System.Windows.Forms.Button()
        Me.ButtonSaveGBfile = New System.Windows.Forms.Button()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.ComboGBfile = New System.Windows.Forms.ComboBox()
        Me.GBFile = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboBoxDir = New System.Windows.Forms.ComboBox()
        Me.TextBoxPath = New System.Windows.Forms.TextBox()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DataGridView2)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 107)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(322, 317)
        Me.GroupBox4.TabIndex = 101
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "腹板尺寸"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn1})
        Me.DataGridView2.Location = New System.Drawing.Point(20, 17)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2.Size = New System.Drawing.Size(280, 279)
        Me.DataGridView2.TabIndex = 111
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "腹板序号"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 60
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "腹板厚度"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "腹板中心至梁中线"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "腹板纵向过渡方式"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'GBfileLookup
        '
        Me.GBfileLookup.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GBfileLookup.Location = New System.Drawing.Point(48, 13)
        Me.GBfileLookup.Margin = New System.Windows.Forms.Padding(0)
        Me.GBfileLookup.Name = "GBfileLookup"
        Me.GBfileLookup.Size = New System.Drawing.Size(49, 22)
        Me.GBfileLookup.TabIndex = 119
        Me.GBfileLookup.Text = "查 找"
        Me.GBfileLookup.UseVisualStyleBackColor = False
        '
        'ButtonDel3
        '
        Me.ButtonDel3.Location = New System.Drawing.Point(113, 12)
        Me.ButtonDel3.Name = "ButtonDel3"
        Me.ButtonDel3.Size = New System.Drawing.Size(56, 23)
        Me.ButtonDel3.TabIndex = 118
        Me.ButtonDel3.Text = "删  除"
        Me.ButtonDel3.UseVisualStyleBackColor = True
        '
        'ButtonSaveGBfile
        '
        Me.ButtonSaveGBfile.Location = New System.Drawing.Point(174, 12)
        Me.ButtonSaveGBfile.Name = "ButtonSaveGBfile"
        Me.ButtonSaveGBfile.Size = New System.Drawing.Size(59, 23)
        Me.ButtonSaveGBfile.TabIndex = 117
        Me.ButtonSaveGBfile.Text = "保  存"
        Me.ButtonSaveGBfile.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBox8.Location = New System.Drawing.Point(32, 71)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(65, 21)
        Me.TextBox8.TabIndex = 115
        Me.TextBox8.Text = "隔板文件"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboGBfile
        '
        Me.ComboGBfile.FormattingEnabled = True
        Me.ComboGBfile.Location = New System.Drawing.Point(97, 71)
        Me.ComboGBfile.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboGBfile.Name = "ComboGBfile"
        Me.ComboGBfile.Size = New System.Drawing.Size(220, 20)
        Me.ComboGBfile.TabIndex = 114
        '
        'GBFile
        '
        Me.GBFile.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GBFile.Location = New System.Drawing.Point(97, 71)
        Me.GBFile.Margin = New System.Windows.Forms.Padding(0)
        Me.GBFile.Name = "GBFile"
        Me.GBFile.Size = New System.Drawing.Size(204, 21)
        Me.GBFile.TabIndex = 116
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(241, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(59, 23)
        Me.Button1.TabIndex = 120
        Me.Button1.Text = "关　闭"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBoxDir
        '
        Me.ComboBoxDir.FormattingEnabled = True
        Me.ComboBoxDir.Location = New System.Drawing.Point(113, 51)
        Me.ComboBoxDir.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxDir.Name = "ComboBoxDir"
        Me.ComboBoxDir.Size = New System.Drawing.Size(201, 20)
        Me.ComboBoxDir.TabIndex = 122
        '
        'TextBoxPath
        '
        Me.TextBoxPath.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBoxPath.Location = New System.Drawing.Point(32, 50)
        Me.TextBoxPath.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxPath.Name = "TextBoxPath"
        Me.TextBoxPath.ReadOnly = True
        Me.TextBoxPath.Size = New System.Drawing.Size(81, 21)
        Me.TextBoxPath.TabIndex = 121
        Me.TextBoxPath.Text = "截面文件夹"
        Me.TextBoxPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '腹板尺寸
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(353, 431)
        Me.Controls.Add(Me.ComboBoxDir)
        Me.Controls.Add(Me.TextBoxPath)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GBfileLookup)
        Me.Controls.Add(Me.ButtonDel3)
        Me.Controls.Add(Me.ButtonSaveGBfile)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.ComboGBfile)
        Me.Controls.Add(Me.GBFile)
        Me.Controls.Add(Me.GroupBox4)
        Me.Name = "腹板尺寸"
        Me.Text = "腹板尺寸"
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GBfileLookup As System.Windows.Forms.Button
    Friend WithEvents ButtonDel3 As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveGBfile As System.Windows.Forms.Button
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents ComboGBfile As System.Windows.Forms.ComboBox
    Friend WithEvents GBFile As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxDir As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxPath As System.Windows.Forms.TextBox
End Class
