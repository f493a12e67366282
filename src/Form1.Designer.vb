<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.XmlFilePath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.NamespaceStr = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.classNameStr = New System.Windows.Forms.TextBox
        Me.ClassComment = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnMakeClass = New System.Windows.Forms.Button
        Me.btnLoadXml = New System.Windows.Forms.Button
        Me.btnSaveFile = New System.Windows.Forms.Button
        Me.prgName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.open2File = New System.Windows.Forms.Button
        Me.tableList = New System.Windows.Forms.CheckedListBox
        Me.btnSaveAllFile = New System.Windows.Forms.Button
        Me.cbxCheckAll = New System.Windows.Forms.CheckBox
        Me.tabMapperDao = New System.Windows.Forms.TabPage
        Me.MapperDaoCode = New System.Windows.Forms.TextBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.InterfacesCode = New System.Windows.Forms.TextBox
        Me.tabIBatisMap = New System.Windows.Forms.TabPage
        Me.cbxSelectAll = New System.Windows.Forms.CheckBox
        Me.IBatisMap = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.cbxNeedComment = New System.Windows.Forms.CheckBox
        Me.ckxChangeType = New System.Windows.Forms.CheckBox
        Me.WebUIVB = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.HTMLCode = New System.Windows.Forms.CheckBox
        Me.cbxDataCheck = New System.Windows.Forms.CheckBox
        Me.WebUI = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.InheritsClass = New System.Windows.Forms.TextBox
        Me.cbxImports = New System.Windows.Forms.CheckBox
        Me.cbxAddSoreObj = New System.Windows.Forms.CheckBox
        Me.classText = New System.Windows.Forms.TextBox
        Me.ck1 = New System.Windows.Forms.CheckBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dgw = New System.Windows.Forms.DataGridView
        Me.Tabs = New System.Windows.Forms.TabControl
        Me.tabMapperDao.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.tabIBatisMap.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'XmlFilePath
        '
        Me.XmlFilePath.Location = New System.Drawing.Point(101, 6)
        Me.XmlFilePath.Name = "XmlFilePath"
        Me.XmlFilePath.ReadOnly = True
        Me.XmlFilePath.Size = New System.Drawing.Size(191, 21)
        Me.XmlFilePath.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "apm文件路径："
        '
        'NamespaceStr
        '
        Me.NamespaceStr.Location = New System.Drawing.Point(101, 30)
        Me.NamespaceStr.Name = "NamespaceStr"
        Me.NamespaceStr.Size = New System.Drawing.Size(100, 21)
        Me.NamespaceStr.TabIndex = 6
        Me.NamespaceStr.Text = "GARBERO.Domain"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Namespace："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(383, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "ClassName："
        '
        'classNameStr
        '
        Me.classNameStr.Location = New System.Drawing.Point(449, 31)
        Me.classNameStr.Name = "classNameStr"
        Me.classNameStr.Size = New System.Drawing.Size(167, 21)
        Me.classNameStr.TabIndex = 9
        '
        'ClassComment
        '
        Me.ClassComment.Location = New System.Drawing.Point(101, 55)
        Me.ClassComment.Name = "ClassComment"
        Me.ClassComment.Size = New System.Drawing.Size(340, 21)
        Me.ClassComment.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "ClassComment："
        '
        'btnMakeClass
        '
        Me.btnMakeClass.Enabled = False
        Me.btnMakeClass.Location = New System.Drawing.Point(379, 4)
        Me.btnMakeClass.Name = "btnMakeClass"
        Me.btnMakeClass.Size = New System.Drawing.Size(75, 23)
        Me.btnMakeClass.TabIndex = 13
        Me.btnMakeClass.Text = "生成代码"
        Me.btnMakeClass.UseVisualStyleBackColor = True
        '
        'btnLoadXml
        '
        Me.btnLoadXml.Location = New System.Drawing.Point(298, 4)
        Me.btnLoadXml.Name = "btnLoadXml"
        Me.btnLoadXml.Size = New System.Drawing.Size(75, 23)
        Me.btnLoadXml.TabIndex = 14
        Me.btnLoadXml.Text = "载入文件"
        Me.btnLoadXml.UseVisualStyleBackColor = True
        '
        'btnSaveFile
        '
        Me.btnSaveFile.Location = New System.Drawing.Point(622, 4)
        Me.btnSaveFile.Name = "btnSaveFile"
        Me.btnSaveFile.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveFile.TabIndex = 17
        Me.btnSaveFile.Text = "保存类代码"
        Me.btnSaveFile.UseVisualStyleBackColor = True
        '
        'prgName
        '
        Me.prgName.Location = New System.Drawing.Point(287, 30)
        Me.prgName.Name = "prgName"
        Me.prgName.Size = New System.Drawing.Size(90, 21)
        Me.prgName.TabIndex = 21
        Me.prgName.Text = "Account"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(210, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "模块名称："
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(59, 85)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(88, 21)
        Me.txtKey.TabIndex = 23
        '
        'open2File
        '
        Me.open2File.Location = New System.Drawing.Point(541, 4)
        Me.open2File.Name = "open2File"
        Me.open2File.Size = New System.Drawing.Size(75, 23)
        Me.open2File.TabIndex = 25
        Me.open2File.Text = "以模板生成"
        Me.open2File.UseVisualStyleBackColor = True
        '
        'tableList
        '
        Me.tableList.FormattingEnabled = True
        Me.tableList.Location = New System.Drawing.Point(5, 109)
        Me.tableList.Name = "tableList"
        Me.tableList.Size = New System.Drawing.Size(142, 468)
        Me.tableList.TabIndex = 26
        '
        'btnSaveAllFile
        '
        Me.btnSaveAllFile.Enabled = False
        Me.btnSaveAllFile.Location = New System.Drawing.Point(460, 4)
        Me.btnSaveAllFile.Name = "btnSaveAllFile"
        Me.btnSaveAllFile.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveAllFile.TabIndex = 27
        Me.btnSaveAllFile.Text = "批量生成"
        Me.btnSaveAllFile.UseVisualStyleBackColor = True
        '
        'cbxCheckAll
        '
        Me.cbxCheckAll.AutoSize = True
        Me.cbxCheckAll.Location = New System.Drawing.Point(5, 87)
        Me.cbxCheckAll.Name = "cbxCheckAll"
        Me.cbxCheckAll.Size = New System.Drawing.Size(48, 16)
        Me.cbxCheckAll.TabIndex = 28
        Me.cbxCheckAll.Text = "全选"
        Me.cbxCheckAll.UseVisualStyleBackColor = True
        '
        'tabMapperDao
        '
        Me.tabMapperDao.Controls.Add(Me.MapperDaoCode)
        Me.tabMapperDao.Location = New System.Drawing.Point(4, 21)
        Me.tabMapperDao.Name = "tabMapperDao"
        Me.tabMapperDao.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMapperDao.Size = New System.Drawing.Size(636, 487)
        Me.tabMapperDao.TabIndex = 7
        Me.tabMapperDao.Text = "MapperDao"
        Me.tabMapperDao.UseVisualStyleBackColor = True
        '
        'MapperDaoCode
        '
        Me.MapperDaoCode.Location = New System.Drawing.Point(6, 29)
        Me.MapperDaoCode.Multiline = True
        Me.MapperDaoCode.Name = "MapperDaoCode"
        Me.MapperDaoCode.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.MapperDaoCode.Size = New System.Drawing.Size(625, 453)
        Me.MapperDaoCode.TabIndex = 5
        Me.MapperDaoCode.WordWrap = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(636, 487)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "更新说明"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(275, 132)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.InterfacesCode)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(636, 487)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Interfaces"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'InterfacesCode
        '
        Me.InterfacesCode.Location = New System.Drawing.Point(6, 28)
        Me.InterfacesCode.Multiline = True
        Me.InterfacesCode.Name = "InterfacesCode"
        Me.InterfacesCode.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.InterfacesCode.Size = New System.Drawing.Size(625, 453)
        Me.InterfacesCode.TabIndex = 4
        Me.InterfacesCode.WordWrap = False
        '
        'tabIBatisMap
        '
        Me.tabIBatisMap.Controls.Add(Me.cbxSelectAll)
        Me.tabIBatisMap.Controls.Add(Me.IBatisMap)
        Me.tabIBatisMap.Location = New System.Drawing.Point(4, 21)
        Me.tabIBatisMap.Name = "tabIBatisMap"
        Me.tabIBatisMap.Padding = New System.Windows.Forms.Padding(3)
        Me.tabIBatisMap.Size = New System.Drawing.Size(636, 487)
        Me.tabIBatisMap.TabIndex = 4
        Me.tabIBatisMap.Text = "IBatisMap"
        Me.tabIBatisMap.UseVisualStyleBackColor = True
        '
        'cbxSelectAll
        '
        Me.cbxSelectAll.AutoSize = True
        Me.cbxSelectAll.Checked = True
        Me.cbxSelectAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxSelectAll.Location = New System.Drawing.Point(6, 6)
        Me.cbxSelectAll.Name = "cbxSelectAll"
        Me.cbxSelectAll.Size = New System.Drawing.Size(72, 16)
        Me.cbxSelectAll.TabIndex = 4
        Me.cbxSelectAll.Text = "Select *"
        Me.cbxSelectAll.UseVisualStyleBackColor = True
        '
        'IBatisMap
        '
        Me.IBatisMap.Location = New System.Drawing.Point(6, 28)
        Me.IBatisMap.Multiline = True
        Me.IBatisMap.Name = "IBatisMap"
        Me.IBatisMap.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.IBatisMap.Size = New System.Drawing.Size(623, 447)
        Me.IBatisMap.TabIndex = 1
        Me.IBatisMap.WordWrap = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.cbxNeedComment)
        Me.TabPage4.Controls.Add(Me.ckxChangeType)
        Me.TabPage4.Controls.Add(Me.WebUIVB)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(636, 487)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "WebUI.VB"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'cbxNeedComment
        '
        Me.cbxNeedComment.AutoSize = True
        Me.cbxNeedComment.Checked = True
        Me.cbxNeedComment.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxNeedComment.Location = New System.Drawing.Point(130, 7)
        Me.cbxNeedComment.Name = "cbxNeedComment"
        Me.cbxNeedComment.Size = New System.Drawing.Size(48, 16)
        Me.cbxNeedComment.TabIndex = 2
        Me.cbxNeedComment.Text = "注释"
        Me.cbxNeedComment.UseVisualStyleBackColor = True
        '
        'ckxChangeType
        '
        Me.ckxChangeType.AutoSize = True
        Me.ckxChangeType.Checked = True
        Me.ckxChangeType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckxChangeType.Location = New System.Drawing.Point(7, 7)
        Me.ckxChangeType.Name = "ckxChangeType"
        Me.ckxChangeType.Size = New System.Drawing.Size(96, 16)
        Me.ckxChangeType.TabIndex = 1
        Me.ckxChangeType.Text = "转换数据类型"
        Me.ckxChangeType.UseVisualStyleBackColor = True
        '
        'WebUIVB
        '
        Me.WebUIVB.Location = New System.Drawing.Point(6, 28)
        Me.WebUIVB.Multiline = True
        Me.WebUIVB.Name = "WebUIVB"
        Me.WebUIVB.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.WebUIVB.Size = New System.Drawing.Size(623, 457)
        Me.WebUIVB.TabIndex = 0
        Me.WebUIVB.WordWrap = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.HTMLCode)
        Me.TabPage3.Controls.Add(Me.cbxDataCheck)
        Me.TabPage3.Controls.Add(Me.WebUI)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(636, 487)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "WebUI"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'HTMLCode
        '
        Me.HTMLCode.AutoSize = True
        Me.HTMLCode.Checked = True
        Me.HTMLCode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HTMLCode.Location = New System.Drawing.Point(145, 3)
        Me.HTMLCode.Name = "HTMLCode"
        Me.HTMLCode.Size = New System.Drawing.Size(114, 16)
        Me.HTMLCode.TabIndex = 2
        Me.HTMLCode.Text = "Table HTML 标记"
        Me.HTMLCode.UseVisualStyleBackColor = True
        '
        'cbxDataCheck
        '
        Me.cbxDataCheck.AutoSize = True
        Me.cbxDataCheck.Checked = True
        Me.cbxDataCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxDataCheck.Location = New System.Drawing.Point(7, 4)
        Me.cbxDataCheck.Name = "cbxDataCheck"
        Me.cbxDataCheck.Size = New System.Drawing.Size(132, 16)
        Me.cbxDataCheck.TabIndex = 1
        Me.cbxDataCheck.Text = "客户端限制输入类型"
        Me.cbxDataCheck.UseVisualStyleBackColor = True
        '
        'WebUI
        '
        Me.WebUI.Location = New System.Drawing.Point(6, 28)
        Me.WebUI.Multiline = True
        Me.WebUI.Name = "WebUI"
        Me.WebUI.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.WebUI.Size = New System.Drawing.Size(625, 453)
        Me.WebUI.TabIndex = 0
        Me.WebUI.WordWrap = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.InheritsClass)
        Me.TabPage2.Controls.Add(Me.cbxImports)
        Me.TabPage2.Controls.Add(Me.cbxAddSoreObj)
        Me.TabPage2.Controls.Add(Me.classText)
        Me.TabPage2.Controls.Add(Me.ck1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(636, 487)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "类代码VB"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(325, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "继承："
        '
        'InheritsClass
        '
        Me.InheritsClass.Location = New System.Drawing.Point(372, 3)
        Me.InheritsClass.Name = "InheritsClass"
        Me.InheritsClass.Size = New System.Drawing.Size(100, 21)
        Me.InheritsClass.TabIndex = 15
        '
        'cbxImports
        '
        Me.cbxImports.AutoSize = True
        Me.cbxImports.Location = New System.Drawing.Point(199, 5)
        Me.cbxImports.Name = "cbxImports"
        Me.cbxImports.Size = New System.Drawing.Size(120, 16)
        Me.cbxImports.TabIndex = 14
        Me.cbxImports.Text = "导入基本命名空间"
        Me.cbxImports.UseVisualStyleBackColor = True
        '
        'cbxAddSoreObj
        '
        Me.cbxAddSoreObj.AutoSize = True
        Me.cbxAddSoreObj.Location = New System.Drawing.Point(109, 5)
        Me.cbxAddSoreObj.Name = "cbxAddSoreObj"
        Me.cbxAddSoreObj.Size = New System.Drawing.Size(84, 16)
        Me.cbxAddSoreObj.TabIndex = 13
        Me.cbxAddSoreObj.Text = "添加店对象"
        Me.cbxAddSoreObj.UseVisualStyleBackColor = True
        '
        'classText
        '
        Me.classText.Location = New System.Drawing.Point(6, 28)
        Me.classText.Multiline = True
        Me.classText.Name = "classText"
        Me.classText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.classText.Size = New System.Drawing.Size(625, 453)
        Me.classText.TabIndex = 3
        Me.classText.WordWrap = False
        '
        'ck1
        '
        Me.ck1.AutoSize = True
        Me.ck1.Location = New System.Drawing.Point(6, 6)
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(84, 16)
        Me.ck1.TabIndex = 12
        Me.ck1.Text = "全构造函数"
        Me.ck1.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgw)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(636, 487)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "字段列表"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgw
        '
        Me.dgw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgw.Location = New System.Drawing.Point(6, 6)
        Me.dgw.Name = "dgw"
        Me.dgw.RowTemplate.Height = 23
        Me.dgw.Size = New System.Drawing.Size(621, 471)
        Me.dgw.TabIndex = 16
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.TabPage1)
        Me.Tabs.Controls.Add(Me.TabPage2)
        Me.Tabs.Controls.Add(Me.TabPage3)
        Me.Tabs.Controls.Add(Me.TabPage4)
        Me.Tabs.Controls.Add(Me.tabIBatisMap)
        Me.Tabs.Controls.Add(Me.TabPage6)
        Me.Tabs.Controls.Add(Me.TabPage5)
        Me.Tabs.Controls.Add(Me.tabMapperDao)
        Me.Tabs.Location = New System.Drawing.Point(153, 85)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(644, 512)
        Me.Tabs.TabIndex = 20
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.cbxCheckAll)
        Me.Controls.Add(Me.btnSaveAllFile)
        Me.Controls.Add(Me.tableList)
        Me.Controls.Add(Me.open2File)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.prgName)
        Me.Controls.Add(Me.btnSaveFile)
        Me.Controls.Add(Me.btnLoadXml)
        Me.Controls.Add(Me.btnMakeClass)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ClassComment)
        Me.Controls.Add(Me.classNameStr)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NamespaceStr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.XmlFilePath)
        Me.Controls.Add(Me.Tabs)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "PowerDesign2Domain 0.0.0.４"
        Me.tabMapperDao.ResumeLayout(False)
        Me.tabMapperDao.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.tabIBatisMap.ResumeLayout(False)
        Me.tabIBatisMap.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabs.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents XmlFilePath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NamespaceStr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents classNameStr As System.Windows.Forms.TextBox
    Friend WithEvents ClassComment As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnMakeClass As System.Windows.Forms.Button
    Friend WithEvents btnLoadXml As System.Windows.Forms.Button
    Friend WithEvents btnSaveFile As System.Windows.Forms.Button
    Friend WithEvents prgName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents open2File As System.Windows.Forms.Button
    Friend WithEvents tableList As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnSaveAllFile As System.Windows.Forms.Button
    Friend WithEvents cbxCheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents tabMapperDao As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents InterfacesCode As System.Windows.Forms.TextBox
    Friend WithEvents tabIBatisMap As System.Windows.Forms.TabPage
    Friend WithEvents cbxSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents IBatisMap As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents cbxNeedComment As System.Windows.Forms.CheckBox
    Friend WithEvents ckxChangeType As System.Windows.Forms.CheckBox
    Friend WithEvents WebUIVB As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents HTMLCode As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDataCheck As System.Windows.Forms.CheckBox
    Friend WithEvents WebUI As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents InheritsClass As System.Windows.Forms.TextBox
    Friend WithEvents cbxImports As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAddSoreObj As System.Windows.Forms.CheckBox
    Friend WithEvents classText As System.Windows.Forms.TextBox
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgw As System.Windows.Forms.DataGridView
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents MapperDaoCode As System.Windows.Forms.TextBox

End Class
