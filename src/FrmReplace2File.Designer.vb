<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReplace2File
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
        Me.replacedText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.fileNameList = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.templatePath = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.savePath = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SelectTemplate = New System.Windows.Forms.Button
        Me.selectSavePath = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbxWriteOver = New System.Windows.Forms.CheckBox
        Me.fileNameFont = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbxSingle = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'replacedText
        '
        Me.replacedText.Location = New System.Drawing.Point(107, 6)
        Me.replacedText.Name = "replacedText"
        Me.replacedText.Size = New System.Drawing.Size(176, 21)
        Me.replacedText.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "被替换的文字："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(227, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "用来替换的文字（例：Cover,Fitment）："
        '
        'fileNameList
        '
        Me.fileNameList.Location = New System.Drawing.Point(12, 45)
        Me.fileNameList.Name = "fileNameList"
        Me.fileNameList.Size = New System.Drawing.Size(468, 21)
        Me.fileNameList.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "模板文件："
        '
        'templatePath
        '
        Me.templatePath.Location = New System.Drawing.Point(12, 97)
        Me.templatePath.Name = "templatePath"
        Me.templatePath.Size = New System.Drawing.Size(403, 21)
        Me.templatePath.TabIndex = 5
        Me.templatePath.Text = "E:\GARBERO\sourceCode\"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(405, 234)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "生成"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'savePath
        '
        Me.savePath.Location = New System.Drawing.Point(12, 151)
        Me.savePath.Name = "savePath"
        Me.savePath.Size = New System.Drawing.Size(403, 21)
        Me.savePath.TabIndex = 8
        Me.savePath.Text = "E:\GARBERO\sourceCode\"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "新文件存放目录："
        '
        'SelectTemplate
        '
        Me.SelectTemplate.Location = New System.Drawing.Point(418, 96)
        Me.SelectTemplate.Name = "SelectTemplate"
        Me.SelectTemplate.Size = New System.Drawing.Size(62, 21)
        Me.SelectTemplate.TabIndex = 9
        Me.SelectTemplate.Text = "选择文件"
        Me.SelectTemplate.UseVisualStyleBackColor = True
        '
        'selectSavePath
        '
        Me.selectSavePath.Location = New System.Drawing.Point(418, 151)
        Me.selectSavePath.Name = "selectSavePath"
        Me.selectSavePath.Size = New System.Drawing.Size(62, 21)
        Me.selectSavePath.TabIndex = 10
        Me.selectSavePath.Text = "选择存放路径"
        Me.selectSavePath.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(313, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(167, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "替换的文字默认为文件名(.vb)"
        '
        'cbxWriteOver
        '
        Me.cbxWriteOver.AutoSize = True
        Me.cbxWriteOver.Location = New System.Drawing.Point(12, 241)
        Me.cbxWriteOver.Name = "cbxWriteOver"
        Me.cbxWriteOver.Size = New System.Drawing.Size(120, 16)
        Me.cbxWriteOver.TabIndex = 12
        Me.cbxWriteOver.Text = "覆盖已经存在文件"
        Me.cbxWriteOver.UseVisualStyleBackColor = True
        '
        'fileNameFont
        '
        Me.fileNameFont.Location = New System.Drawing.Point(12, 204)
        Me.fileNameFont.Name = "fileNameFont"
        Me.fileNameFont.Size = New System.Drawing.Size(109, 21)
        Me.fileNameFont.TabIndex = 13
        Me.fileNameFont.Text = "I$.vb"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 189)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 12)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "新文件格式($为占位符)："
        '
        'cbxSingle
        '
        Me.cbxSingle.AutoSize = True
        Me.cbxSingle.Location = New System.Drawing.Point(139, 241)
        Me.cbxSingle.Name = "cbxSingle"
        Me.cbxSingle.Size = New System.Drawing.Size(72, 16)
        Me.cbxSingle.TabIndex = 18
        Me.cbxSingle.Text = "单一文件"
        Me.cbxSingle.UseVisualStyleBackColor = True
        '
        'FrmReplace2File
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 266)
        Me.Controls.Add(Me.cbxSingle)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.fileNameFont)
        Me.Controls.Add(Me.cbxWriteOver)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.selectSavePath)
        Me.Controls.Add(Me.SelectTemplate)
        Me.Controls.Add(Me.savePath)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.templatePath)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.fileNameList)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.replacedText)
        Me.MaximizeBox = False
        Me.Name = "FrmReplace2File"
        Me.Text = "替换文件内关键字并生成文件"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents replacedText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fileNameList As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents templatePath As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents savePath As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SelectTemplate As System.Windows.Forms.Button
    Friend WithEvents selectSavePath As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxWriteOver As System.Windows.Forms.CheckBox
    Friend WithEvents fileNameFont As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbxSingle As System.Windows.Forms.CheckBox

End Class
