' Turns a database model file (an XML export with .apm, .pdb or .pdm extension) into source text
' for one table at a time: a VB domain class, ASP.NET markup, a VB property that copies page
' controls into that class, an iBATIS SqlMap and a VB data-access interface. Loading the file
' fills a table list. Picking a table reads its columns into the DataTable tblClassProperty, which
' feeds a grid. Every generator then reads that DataTable and writes into its own text box.
' Form-level fields carry the parsed document, the chosen table and the key column between these
' steps. Paths, namespace and program name are read from and written back to the application
' config file.
Imports System
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Data

Public Class Form1
    ''' <summary>
    ''' Parsed model document, reloaded from the path box by LoadXml each time the table list is
    ''' rebuilt or a table is picked.
    ''' </summary>
    Dim xml As New XmlDocument
    ''' <summary>
    ''' Child nodes of the model's Tables collection, one per table, set by LoadXml and walked by
    ''' SetTableList and GetTableList.
    ''' </summary>
    Dim tables As XmlNodeList
    ''' <summary>
    ''' The table node found by GetTableList; later steps read its comment and columns from it.
    ''' </summary>
    Dim table As XmlNode
    Dim Columns As XmlNodeList
    Dim Column As XmlNode
    ''' <summary>
    ''' Line break appended after every generated line, so all output uses CRLF.
    ''' </summary>
    Dim br As String = vbCrLf
    ''' <summary>
    ''' Maps the prefixes a, c and o used in every XPath query here to the model's namespace URIs;
    ''' rebuilt on each LoadXml because it is bound to that document's name table.
    ''' </summary>
    Dim nsmgr As XmlNamespaceManager
    Dim tableName As String = ""
    Dim tableComment As String = ""
    ''' <summary>
    ''' Scratch values filled for each column in GetTableList and then passed to AddRow; they carry
    ''' nothing between columns except the two dates noted there.
    ''' </summary>
    Dim IsKey As String = ""
    Dim propertyCode As String = ""
    Dim SQLType As String = ""
    Dim DataType As String = ""
    Dim Comment As String = ""
    ''' <summary>
    ''' Only assigned when both date attributes parse, so a column without them gets the dates of
    ''' the column read before it.
    ''' </summary>
    Dim CreationDate, ModificationDate As DateTime
    ''' <summary>
    ''' Height kept free above the list and tabs for the input controls; Form1_Resize subtracts it
    ''' from the form height.
    ''' </summary>
    Dim offsetHeight As Integer = 120
    ''' <summary>
    ''' Name of the key column used in generated SQL and interfaces. It starts as Id and is only
    ''' replaced when GetPk finds a key row, so a table without a key keeps the last value found.
    ''' </summary>
    Dim pk As String = "Id"
    ''' <summary>
    ''' Lower-case VB type of the key column, written as parameterClass in the SqlMap, e.g. long or
    ''' integer.
    ''' </summary>
    Dim pkType As String = "long"

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves path, namespace, program name and search key so the next start-up reopens the same
        ' model.
        SaveConfig()
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Config must be read first because the file-exists check below uses the path and name it
        ' sets.
        LoadConfig()
        ' These seven column names are the keys every generator uses to read rows, so renaming one
        ' here means changing all the objRow("...") lookups.
        tblClassProperty.Columns.Add("IsKey", Type.GetType("System.String"))
        tblClassProperty.Columns.Add("propertyCode", Type.GetType("System.String"))
        tblClassProperty.Columns.Add("SQLType", Type.GetType("System.String"))
        tblClassProperty.Columns.Add("VBType", Type.GetType("System.String"))
        tblClassProperty.Columns.Add("Comment", Type.GetType("System.String"))
        tblClassProperty.Columns.Add("CreationDate", Type.GetType("System.DateTime"))
        tblClassProperty.Columns.Add("ModificationDate", Type.GetType("System.DateTime"))
        ' Binding the grid to the DataTable lets GetTableList fill the grid just by clearing and
        ' adding rows.
        dgw.DataSource = tblClassProperty
        dgw.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' Reopens the model saved at the last close, if it still exists, and lists its tables
        ' straight away.
        If FileIO.FileSystem.FileExists(dbFilePath + dbFileName) Then
            XmlFilePath.Text = dbFilePath + dbFileName
            SetTableList()
        End If
    End Sub
    Private Sub LoadConfig()
        ' These config keys are written back with the same names by SaveConfig; a key missing from
        ' the config leaves the value as Nothing.
        dbFilePath = System.Configuration.ConfigurationManager.AppSettings("FilePath")
        dbFileName = System.Configuration.ConfigurationManager.AppSettings("FileName")
        NamespaceStr.Text = System.Configuration.ConfigurationManager.AppSettings("Namespace")
        prgName.Text = System.Configuration.ConfigurationManager.AppSettings("PrgName")
    End Sub
    Private Sub SaveConfig()
        Dim xmlConfig As New XmlDocument
        ' The config file is looked up next to the executable under a fixed file name, not through
        ' ConfigurationManager, so it is edited as plain XML.
        Dim exeurl As String = System.AppDomain.CurrentDomain.BaseDirectory.ToString() & "PowerDesign2Domain.exe.config"
        xmlConfig.Load(exeurl)
        ' Every add element in the config, in document order; each one with a key attribute is
        ' updated below by its key.
        Dim nodeList As XmlNodeList = xmlConfig.GetElementsByTagName("add")  'Xml节点集合
        Dim i As Integer = 0
        ' Splits the path on backslashes: for "dir\model.apm" the last part "model.apm" becomes
        ' the file name and the rest, "dir\", the folder, keeping its trailing backslash so
        ' LoadConfig can just concatenate them.
        Dim ret() As String = XmlFilePath.Text.Split("\")
        dbFileName = ret(ret.Length - 1)
        dbFilePath = XmlFilePath.Text.Substring(0, XmlFilePath.Text.Length - dbFileName.Length)
        Dim keyItem As XmlAttribute
        ' Stops at the first add element with no key attribute, so settings after such an element
        ' are not updated.
        While i < nodeList.Count
            keyItem = nodeList(i).Attributes("key")
            If keyItem Is Nothing Then Exit While
            Dim keyStr As String = keyItem.Value
            Select Case keyStr
                Case "FilePath"
                    ' Each known key rewrites only its value attribute; the element must already
                    ' have one or att is Nothing and the assignment throws.
                    Dim att As XmlAttribute = nodeList(i).Attributes("value")
                    att.Value = dbFilePath
                Case "FileName"
                    Dim att As XmlAttribute = nodeList(i).Attributes("value")
                    att.Value = dbFileName
                Case "Namespace"
                    Dim att As XmlAttribute = nodeList(i).Attributes("value")
                    att.Value = NamespaceStr.Text
                Case "PrgName"
                    Dim att As XmlAttribute = nodeList(i).Attributes("value")
                    att.Value = prgName.Text
                Case "SearchKey"
                    Dim att As XmlAttribute = nodeList(i).Attributes("value")
                    att.Value = txtKey.Text
                ' Unknown keys are left as they are in the config.
                Case Else
            End Select
            i += 1
        End While
        xmlConfig.Save(exeurl)
    End Sub
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the list and tab control filling the form: the list is 25 pixels shorter than the
        ' tabs, and the tabs take the width left of the list minus a 25 pixel margin.
        tableList.Height = Me.Height - offsetHeight - 25
        Tabs.Height = Me.Height - offsetHeight
        Tabs.Width = Me.Width - tableList.Width - 25
    End Sub
    Private Sub TabControl1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabs.Resize
        ' Every output box takes the grid's size; the first three are made 15 pixels shorter than
        ' the grid.
        dgw.Height = Tabs.Height - 35
        dgw.Width = Tabs.Width - 15
        classText.Size = dgw.Size : classText.Height -= 15
        WebUI.Size = dgw.Size : WebUI.Height -= 15
        WebUIVB.Size = dgw.Size : WebUIVB.Height -= 15
        IBatisMap.Size = dgw.Size
        InterfacesCode.Size = dgw.Size
        MapperDaoCode.Size = dgw.Size
    End Sub
    Private Sub btnLoadXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadXml.Click
        LoadFile()
        ' An empty path means the dialog was never confirmed on any load, so no list is rebuilt.
        If XmlFilePath.Text <> "" Then SetTableList()
    End Sub
    ''' <summary>
    ''' 加载文件
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadFile()
        Dim openFile As New OpenFileDialog
        ' Opens the dialog on the last used file and folder from config.
        openFile.FileName = dbFileName
        openFile.InitialDirectory = dbFilePath
        openFile.Filter = "PowerDesgin files (*.apm;*.pdb;*.pdm)|*.apm;*.pdb;*.pdm"
        ' FilterIndex is 1-based and the filter has only one entry, so the dialog shows that
        ' single entry.
        openFile.FilterIndex = 2
        openFile.RestoreDirectory = True
        openFile.Title = "请选择 PowerDesgin 文件"
        If openFile.ShowDialog() = DialogResult.OK Then
            ' Only the path box is changed here; the caller parses the file.
            XmlFilePath.Text = openFile.FileName
        End If
    End Sub
    ''' <summary>
    ''' 设置Xml对象并查找表节点列表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadXml()
        ' Without a resolver the document loads without fetching any external DTD or entity it
        ' refers to.
        xml.XmlResolver = Nothing
        xml.Load(XmlFilePath.Text)
        nsmgr = New XmlNamespaceManager(xml.NameTable)
        ' The model file uses these three namespace URIs, so the a:, c: and o: prefixes in every
        ' query below depend on these registrations.
        nsmgr.AddNamespace("a", "attribute")
        nsmgr.AddNamespace("c", "collection")
        nsmgr.AddNamespace("o", "object")
        ' Expects the file to contain a root object whose model holds a Tables collection; if that
        ' path is absent SelectSingleNode returns Nothing and reading ChildNodes throws.
        tables = xml.SelectSingleNode("//o:RootObject/c:Children/o:Model/c:Tables", nsmgr).ChildNodes
    End Sub
    ''' <summary>
    ''' 设置 tableList中的项目
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTableList()
        ' Reloads the file every time, so the list always reflects the file on disk; since txtKey
        ' changes call this method, each keystroke rereads the model.
        LoadXml()
        tableList.Items.Clear()
        ' With a search key, only tables whose code starts with the key are listed, ignoring case:
        ' key "tb" keeps "tblOrder" and "TBLUser" but not "Order".
        If txtKey.Text <> "" Then
            For Each table In tables
                tableName = table.SelectSingleNode("a:Code", nsmgr).InnerText
                If tableName.ToLower.StartsWith(txtKey.Text.ToLower) Then
                    tableList.Items.Add(tableName)
                End If
            Next
        Else
            For Each table In tables
                tableName = table.SelectSingleNode("a:Code", nsmgr).InnerText
                tableList.Items.Add(tableName)
            Next
        End If
        ' Selecting the only match raises SelectedIndexChanged, which loads its columns and
        ' generates all output without a click.
        If tableList.Items.Count = 1 Then tableList.SetSelected(0, True)
    End Sub
    ''' <summary>
    ''' 取得表的字段的列表
    ''' </summary>
    ''' <remarks>取得表的字段的列表</remarks>
    Private Sub GetTableList()
        ' Empties the grid before reloading so rows from the previously chosen table never mix
        ' with the new one.
        tblClassProperty.Clear()
        LoadXml()
        Dim findTable As Boolean = False
        For Each table As XmlNode In tables
            tableName = table.SelectSingleNode("a:Code", nsmgr).InnerText
            ' Matches by the exact table code shown in the list, so the selected entry is found
            ' whatever the search filter was.
            If tableName = tableList.Text Then
                ' The loop variable shadows the form field, so the match is stored explicitly for
                ' use after the loop.
                Me.table = table
                findTable = True
                Exit For
            End If
        Next
        ' If no table matches, the grid stays empty and the class name and comment boxes keep
        ' their old text.
        If findTable = False Then
        Else
            classNameStr.Text = SetClassName(tableName)
            Try
                ' Tables without a comment node make SelectSingleNode return Nothing, so the
                ' exception path is how a missing comment becomes an empty string.
                ClassComment.Text = table.SelectSingleNode("a:Comment", nsmgr).InnerText
            Catch ex As Exception
                ClassComment.Text = ""
            End Try
            Me.Columns = table.SelectNodes("c:Columns/o:Column", nsmgr)
            Dim epoch As New DateTime(1970, 1, 1)
            For Each Column In Columns
                Try
                    ' A column counts as key when its Identity node holds "1" (checked by GetPk);
                    ' no node means not a key.
                    IsKey = Column.SelectSingleNode("a:Identity", nsmgr).InnerText
                Catch ex As Exception
                    IsKey = ""
                End Try
                ' Every column must have a Code node; without it this line throws and the rest of
                ' the table is not read.
                propertyCode = Column.SelectSingleNode("a:Code", nsmgr).InnerText
                Try
                    SQLType = Column.SelectSingleNode("a:DataType", nsmgr).InnerText
                    ' When the DataType node is missing, the property falls back to String with an
                    ' empty SQL type.
                    DataType = GetDataType(SQLType)
                Catch ex As Exception
                    SQLType = ""
                    DataType = "String"
                End Try
                Try
                    ' Line breaks inside a comment become "|" so the comment fits one grid cell;
                    ' GetProperty splits on "|" again to rebuild separate lines.
                    Comment = Column.SelectSingleNode("a:Comment", nsmgr).InnerText.Trim.Replace(vbCrLf, "|")
                Catch ex As Exception
                    Comment = ""
                End Try
                Try
                    ' The stored values are seconds counted from the Unix epoch; adding a TimeSpan
                    ' of 8 hours plus those seconds gives the time shifted eight hours ahead, so
                    ' 3600 seconds gives the epoch plus 9 hours.
                    CreationDate = epoch + New TimeSpan(8, 0, CInt(Column.SelectSingleNode("a:CreationDate", nsmgr).InnerText))
                    ModificationDate = epoch + New TimeSpan(8, 0, CInt(Column.SelectSingleNode("a:ModificationDate", nsmgr).InnerText))
                Catch ex As Exception
                End Try
                ' Both dates are always passed, so a column whose dates failed to parse carries
                ' the values of the previous column.
                AddRow(IsKey, propertyCode, SQLType, DataType, Comment, CreationDate, ModificationDate)
            Next
        End If
    End Sub
    Private Sub GetInterfaces()
        ' Sets pk before it is used in the parameter names and Delete signatures below.
        GetPk()
        Dim className As String = classNameStr.Text
        ' The comment is flattened to one line because it is placed inside single-line doc
        ' comments.
        Dim ClassCommentStr As String = ClassComment.Text.Replace(br, " ")
        Dim callerSB As New StringBuilder
        callerSB.Append("Imports " + NamespaceStr.Text + br)
        callerSB.Append("Namespace Persistence.Interfaces" + br)
        callerSB.Append(Summary(ClassCommentStr + "接口"))
        ' The date text is the culture-formatted date with its time part removed by text
        ' replacement, and is placed after the machine name.
        callerSB.Append(Remarks("Code By " & Environment.MachineName & " @" & Now.Date.ToString.Replace(" 0:00:00", "")))
        callerSB.Append("    Public Interface I" + className + br)
        callerSB.Append(Summary("插入" & ClassCommentStr))
        callerSB.Append(Param("obj" & className, ClassCommentStr & "对象"))
        callerSB.Append(Returns("插入" & ClassCommentStr & "的主键" & pk))
        ' All generated keys are typed Long regardless of pkType; only the parameter name follows
        ' pk.
        callerSB.Append("        Function Insert(ByVal obj" + className + " As " + className + ") As Long" + br + br)
        callerSB.Append(Summary("更新" & ClassCommentStr))
        callerSB.Append(Param("obj" & className, ClassCommentStr & "对象"))
        callerSB.Append("        Sub Update(ByVal obj" + className + " As " + className + ")" + br + br)
        callerSB.Append(Summary("删除" & ClassCommentStr))
        callerSB.Append(Param(pk, ClassCommentStr & "主键"))
        callerSB.Append("        Sub Delete(ByVal " + pk + " As Long)" + br + br)
        callerSB.Append(Summary("删除" & ClassCommentStr))
        callerSB.Append(Param(pk, ClassCommentStr & "主键数组"))
        ' This second Delete overload takes an array of keys, so the interface offers single and
        ' bulk delete.
        callerSB.Append("        Sub Delete(ByVal " + pk + "() As Long)" + br + br)
        callerSB.Append(Summary("获取全部" & ClassCommentStr))
        callerSB.Append(Returns(ClassCommentStr & "对象组"))
        ' Plural method names are made by adding "s" to the class name, e.g. GetOrders for class
        ' Order.
        callerSB.Append("        Function Get" + className + "s() As ArrayList" + br + br)
        callerSB.Append(Summary("按主键获取" & ClassCommentStr & "对象"))
        callerSB.Append(Param(pk, ClassCommentStr & "主键"))
        callerSB.Append(Returns(ClassCommentStr & "对象"))
        callerSB.Append("        Function Get" + className + "(ByVal " + pk + " As Long) As " + className + br + br)
        callerSB.Append(Summary("按照指定条件查询" & ClassCommentStr))
        callerSB.Append(Param("Condition", "指定条件(SQL)"))
        callerSB.Append(Returns(ClassCommentStr & "对象组"))
        callerSB.Append("        Function Search(ByVal Condition As String) As ArrayList" + br + br)
        callerSB.Append("    End Interface" + br)
        callerSB.Append("End Namespace")
        InterfacesCode.Text = callerSB.ToString
    End Sub
    ''' <summary>
    ''' Builds the doc-comment prefix: 2, 4 or 8 spaces followed by three apostrophes. Any other
    ''' width, including 0, gives the apostrophes with no indentation.
    ''' </summary>
    Private Function GetSpace(ByVal space As UShort) As String
        Dim sp As String = ""
        Select Case space
            Case 0
            Case 2
                sp = "  "
            Case 4
                sp = "    "
            Case 8
                sp = "        "
        End Select
        sp += "''' "
        Return sp
    End Function

    Public Function Summary(ByVal Comment As String, _
                            Optional ByVal space As UInt16 = 8) As String
        Dim sp As String = GetSpace(space)
        ' E.g. Summary("Order", 4) gives three lines, each starting with four spaces and three
        ' apostrophes: the open tag, "Order", and the close tag.
        Return sp & "<summary>" & br & sp & Comment & br & sp & "</summary>" & br
    End Function

    Public Function Param(ByVal propertyCode As String, _
                          ByVal Comment As String, _
                          Optional ByVal space As UInt16 = 8) As String
        Dim sp As String = GetSpace(space)
        ' Produces one line such as <param name="Id">key</param>; the name is inserted as given,
        ' without escaping.
        Return sp & "<param name=""" & propertyCode & """>" & Comment + "</param>" & br
    End Function

    Public Function Returns(ByVal Comment As String, _
                            Optional ByVal space As UInt16 = 8) As String
        Dim sp As String = GetSpace(space)
        Return sp & "<returns>" & Comment + "</returns>" & br
    End Function

    Public Function Remarks(ByVal Comment As String, _
                            Optional ByVal space As UInt16 = 8) As String
        Dim sp As String = GetSpace(space)
        Return sp & "<remarks>" & br & sp & Comment & br & sp & "</remarks>" & br
    End Function

    ''' <summary>
    ''' Holds one row per column of the chosen table. GetTableList fills it, the grid shows it, and
    ''' every generator reads it.
    ''' </summary>
    Dim tblClassProperty As New DataTable
    ''' <summary>
    ''' 向tblClassProperty表中添加Row
    ''' </summary>
    ''' <param name="IsKey"></param>
    ''' <param name="propertyCode"></param>
    ''' <param name="SQLType"></param>
    ''' <param name="DataType"></param>
    ''' <param name="Comment"></param>
    ''' <param name="CreationDate"></param>
    ''' <param name="ModificationDate"></param>
    ''' <remarks></remarks>
    Private Sub AddRow(ByVal IsKey As String, ByVal propertyCode As String, ByVal SQLType As String, _
                       ByVal DataType As String, ByVal Comment As String, ByVal CreationDate As DateTime, _
                       ByVal ModificationDate As DateTime)
        Dim objRow As DataRow = tblClassProperty.NewRow
        objRow("IsKey") = IsKey
        ' Stores the code with its first letter upper-cased, so later lookups by propertyCode see
        ' the property name, not the raw column code.
        objRow("propertyCode") = FirstUpper(propertyCode)
        objRow("SQLType") = SQLType
        objRow("VBType") = DataType
        objRow("Comment") = Comment
        objRow("CreationDate") = CreationDate
        objRow("ModificationDate") = ModificationDate
        tblClassProperty.Rows.Add(objRow)
    End Sub
    ''' <summary>
    ''' 获取属性数据类型
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDataType(ByVal str As String) As String
        ' Matching is done on the trimmed lower-case type, so "VARCHAR(20) " and "varchar(20)" are
        ' treated alike.
        str = str.Trim.ToLower
        ' Any type containing "char" becomes String. The "my" prefix makes the index positive even
        ' when the type starts with "char": "char(10)" becomes "mychar(10)", where "char" is found
        ' at 2.
        If ("my" + str).IndexOf("char") > 0 Then str = "String"
        Select Case str
            Case "smallint"
                Return "Integer"
            Case "int"
                Return "Long"
            Case "datetime", "smalldatetime"
                Return "DateTime"
            Case "float"
                Return "Double"
            Case "money"
                Return "Decimal"
            Case "bit"
                Return "Boolean"
            Case "ntext", "text"
                Return "String"
            Case Else
                ' Unlisted types come back as the lower-cased SQL text, e.g. "decimal(18,2)" is
                ' returned as "decimal(18,2)".
                Return str
        End Select
    End Function
    ''' <summary>
    ''' Default folder and file of the model, replaced by LoadConfig at start-up and by SaveConfig
    ''' from the path box.
    ''' </summary>
    Dim dbFilePath As String = "E:\GARBERO\design\database\"
    Dim dbFileName As String = "GARBERO.apm"
    ''' <summary>
    ''' 获取类名
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    ''' <remarks>数据库中的表明为类名去掉一个前缀标志，默认3个字符如：tblABC，获取类名返回 ABC
    ''' </remarks>
    Private Function SetClassName(ByVal str As String) As String
        ' The seven-letter prefix "garbero" is dropped whole, so "garberoStore" gives "Store". Mid
        ' takes the first three characters. "tblOrder" gives "Order", and "tbluser" gives "User".
        If Mid(str, 1, 7) = "garbero" Then Return FirstUpper(str.Substring(7))
        ' Any other name is returned untouched, with its case kept, so "Orders" stays "Orders".
        Select Case Mid(str, 1, 3)
            Case "tbl", "dev", "cmd"
                Return FirstUpper(str.Substring(3))
            Case Else
                Return str
        End Select
    End Function
    ''' <summary>
    ''' 取得第一个字母大写其余不变的文本
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    ''' <remarks>取得第一个字母大写其余不变的文本</remarks>
    Private Function FirstUpper(ByVal str As String) As String
        ' Mid never throws, but Substring(1) needs at least one character, so an empty code throws
        ' here.
        Return Mid(str, 1, 1).ToUpper + str.Substring(1)
    End Function
    ''' <summary>
    ''' 生成Vb代码
    ''' </summary>
    ''' <remarks>from tblClassProperty</remarks>
    Private Function TableToCode() As String
        ' Returns an empty string and leaves classText as it was when the grid shows fewer than
        ' two rows.
        If dgw.RowCount < 2 Then Return ""
        Dim TblCodeSB As New StringBuilder
        Dim Fields, fieldsComment, tempCode, propertys, tempProperty, constructor, commentText, VBType, propertyCode As String
        Fields = ""
        propertys = ""
        tempCode = ""
        fieldsComment = ""
        tempProperty = ""
        ' Adds a fixed block of three Imports lines for the target project when the option is
        ' ticked.
        If cbxImports.Checked Then
            TblCodeSB.Append("Imports GARBERO.MyGlobal.Base.Domain" + br)
            TblCodeSB.Append("Imports GARBERO.StoreManager.Domain" + br)
            TblCodeSB.Append("Imports GARBERO.MyGlobal.Constant" + br + br)
        End If
        TblCodeSB.Append("Namespace " + NamespaceStr.Text + br + br)
        TblCodeSB.Append(Summary(ClassComment.Text, 4))
        TblCodeSB.Append(Remarks("Code By " & Environment.MachineName, 4))
        TblCodeSB.Append("    Public Class " + classNameStr.Text + br)
        If InheritsClass.Text <> "" Then
            TblCodeSB.Append("        Inherits " + InheritsClass.Text + br)
            TblCodeSB.Append(br)
        End If
        fieldsComment &= Summary(ClassComment.Text & "构造函数")
        ' One pass over the rows builds four pieces in parallel: private fields, constructor
        ' parameter docs, constructor parameters and their assignments, and the properties.
        For Each objRow As DataRow In tblClassProperty.Rows
            propertyCode = FirstUpper(objRow("propertyCode"))
            VBType = objRow("VBType")
            commentText = "" + objRow("Comment")
            Fields &= "        " + "Private _" + propertyCode + " As " + VBType + br
            ' Columns without a comment get no param line, so the constructor's docs can list
            ' fewer parameters than it has.
            If commentText.Length > 0 Then fieldsComment &= (Param(propertyCode, commentText.Replace("|", " ")))
            tempCode &= "           " + "ByVal " + propertyCode + " As " + VBType + ", _" + br
            tempProperty &= "            " + "_" + propertyCode + " = " + propertyCode + br
            propertys &= GetProperty(objRow) + br
        Next
        If ck1.Checked Then
            ' Each parameter line ends with ", _" plus CRLF, which is five characters; cutting
            ' five and appending " _" drops the comma from the last one, so "ByVal Id As Long, _"
            ' CRLF ends as "ByVal Id As Long _".
            tempCode = Mid(tempCode, 1, tempCode.Length - 5) + " _"
            constructor = "        Sub New( _" + br + tempCode + br
            constructor += "            )" + br
            constructor += tempProperty
            constructor += "        End Sub" + br + br
        End If
        If cbxAddSoreObj.Checked Then
            ' Adds a backing field for the store object that gets its own property further down.
            Fields += br + "        Private _GARBEROStore As New GARBEROStore" + br
        End If
        ' The fields are wrapped in a region after the optional store field is added, so both sit
        ' inside it.
        Fields = br + "#Region ""私有变量""" + br + Fields + br + "#End Region" + br
        TblCodeSB.Append(Fields & br)
        TblCodeSB.Append("        Sub New()" + br)
        If InheritsClass.Text <> "" Then
            ' The base-class setup needs the key column name, so pk is refreshed from the current
            ' rows first.
            GetPk()
            TblCodeSB.Append("           MyBase.FlowFileType = SystemConstant.FLOWFILE_TYPE    '请修改" + br)
            ' The table name comes from the list selection, while the class name comes from the
            ' class name box, which may have been edited.
            TblCodeSB.Append("           MyBase.DBTableName = """ + tableList.Text + """" + br)
            TblCodeSB.Append("           MyBase.DBPKFieldName = """ + pk + """" + br)
        End If
        TblCodeSB.Append("        End Sub" + br + br)
        If ck1.Checked Then
            ' The parameter docs and the constructor exist only when ck1 is ticked; otherwise
            ' constructor is never assigned and is not used.
            TblCodeSB.Append(fieldsComment) : TblCodeSB.Append(constructor + br)
        End If
        If cbxAddSoreObj.Checked Then
            TblCodeSB.Append(Summary("店对象"))
            TblCodeSB.Append("        Public Property GARBEROStore() As GARBEROStore" + br)
            TblCodeSB.Append("            Get" + br)
            TblCodeSB.Append("                    Return _GARBEROStore" + br)
            TblCodeSB.Append("                End Get" + br)
            TblCodeSB.Append("            Set(ByVal value As GARBEROStore)" + br)
            TblCodeSB.Append("                _GARBEROStore = value" + br)
            ' The generated setter also copies the store's ID into the base class field.
            TblCodeSB.Append("                MyBase._StoreId = _GARBEROStore.StoreID" + br)
            TblCodeSB.Append("            End Set" + br)
            TblCodeSB.Append("        End Property" + br + br)
        End If
        propertys = br + "#Region ""属性""" + br + propertys + "#End Region" + br
        TblCodeSB.Append(propertys)
        TblCodeSB.Append("   End Class " + br + br)
        TblCodeSB.Append("End Namespace" + br)
        ' Writes the class into its box as well as returning it, so callers may ignore the result.
        classText.Text = TblCodeSB.ToString
        Return TblCodeSB.ToString
    End Function
    ''' <summary>
    ''' 生成 HTML 代码
    ''' </summary>
    ''' <remarks>from tblClassProperty</remarks>
    Private Sub GetWebUICode()
        Dim table As String = "<table border=""1"">" + br
        Dim fields As String = ""
        Dim script As String = ""
        Dim prefix As String = "asp"
        For Each objRow As DataRow In tblClassProperty.Rows
            ' With data checking on, numeric and date columns use the msi control prefix, all
            ' others the asp prefix.
            If cbxDataCheck.Checked Then
                Select Case objRow("VBType")
                    Case "Integer", "Long", "DateTime", "Double", "Decimal"
                        prefix = "msi"
                    Case Else
                        prefix = "asp"
                End Select
            Else
                prefix = "asp"
            End If
            table += "<tr>"
            ' Each row gives a caption cell from the comment, an input box named after the
            ' property, and a Literal named "Literal_" plus the property.
            table += "<td>" + objRow("Comment") + "</td>"
            table += "<td><" & prefix & ":TextBox ID=""" + objRow("propertyCode") + """ runat=""server"" " & GetCss(objRow) & "></" & prefix & ":TextBox></td>"
            table += "<td><asp:Literal ID=""Literal_" + objRow("propertyCode") + """ runat=""server"" " & "></asp:Literal></td>"
            table += "</tr>" + br
            ' A separate block of Literal tags, one per column with its comment, is collected and
            ' appended after the table.
            script += "<asp:Literal ID=""" + objRow("propertyCode") + """ runat=""server""></asp:Literal>"
            script += "                '" + objRow("Comment") + br
            ''html注解
            If HTMLCode.Checked Then
                fields += "<" & prefix & ":TextBox ID=""" + objRow("propertyCode") + """  runat=""server""" + GetCss(objRow) + "></" & prefix & ":TextBox>"
                fields += "                '" + objRow("Comment") + br
            End If
        Next
        table += "</table>" + br + br + script + br + br + fields
        WebUI.Text = table
    End Sub
    ''' <summary>
    ''' HTML 控件样式
    ''' </summary>
    ''' <param name="objRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCss(ByVal objRow As DataRow) As String
        Dim VBType As String = objRow("VBType")
        Dim SQLType As String = objRow("SQLType")
        ' With data checking off, no style or length attributes are added to any box.
        If cbxDataCheck.Checked Then
            Select Case VBType
                Case "Integer", "Long"
                    Return " CssClass=""SmallSize DataCheck"" DataType=""Int"""
                Case "DateTime"
                    Return " CssClass=""SetDay"""
                Case "Double", "Decimal"
                    Return " CssClass=""SmallSize DataCheck"""
                Case Else
                    ' Text-like columns get a length limit from their SQL type instead of a style
                    ' class.
                    Return GetMaxLength(SQLType)
            End Select
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' 获取 Asp.Net 控件 字符长度代码
    ''' </summary>
    ''' <param name="SQLType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetMaxLength(ByVal SQLType As String) As String
        Dim maxLength As String = ""
        ' Types without a length, such as "text", give no attributes.
        If SQLType.EndsWith(")") Then
            ' Takes the text between the first "(" and the closing ")". For "varchar(200)" that is
            ' Substring(8, 12 - 7 - 2) = "200", which yields MaxLength="200", and because 200 >
            ' 100 the box becomes multi-line. Text that is no whole number, such as the "18,2" of
            ' "decimal(18,2)" or the "max" of "varchar(max)", gives no MaxLength.
            Dim sqlTypeLenth As Integer
            If Not Integer.TryParse(SQLType.Substring(SQLType.IndexOf("(") + 1, SQLType.Length - SQLType.IndexOf("(") - 2), sqlTypeLenth) Then Return maxLength
            maxLength = " MaxLength=""" + sqlTypeLenth.ToString + """ "
            If sqlTypeLenth > 100 Then maxLength += " TextMode=""MultiLine"" "
        End If
        Return maxLength
    End Function
    '''<summary>
    ''' 是否需要根据类型转换类型
    '''</summary>
    '''<returns></returns>
    '''<remarks></remarks>
    Private Function ChangeType(ByVal objRow As DataRow) As String
        ' Builds the control reference for one column, e.g. "Name.Text"; with type conversion on,
        ' numeric and date columns use ".Value", e.g. "Age.Value".
        Dim value As String = objRow("propertyCode") + ".Text"
        If ckxChangeType.Checked Then
            Select Case objRow("VBType")
                Case "Integer", "Long", "DateTime", "Double", "Decimal"
                    value = value.Replace(".Text", ".Value")
                Case Else
            End Select
        End If
        Return value
    End Function
    ''' <summary>
    ''' 生成 WebUI 代码
    ''' </summary>
    ''' <remarks>from tblClassProperty</remarks>
    Private Sub GetWebUIVBCode()
        Dim getProperty As String = "    Get" + br
        ' The getter creates a new object and copies each control into it; the setter copies the
        ' object back into the controls.
        getProperty += "       Dim obj As New " & classNameStr.Text + br
        Dim setproperty As String = "    Set(ByVal value As " & classNameStr.Text & ")" + br
        Dim WebUIVB As String = "Private Property Obj" & classNameStr.Text + "() As " + classNameStr.Text + br
        For Each objRow As DataRow In tblClassProperty.Rows
            ' Each row adds a matching line to both getter and setter, e.g. "obj.Name = Name.Text"
            ' and "Name.Text = value.Name".
            getProperty += "       obj." + FirstUpper(objRow("propertyCode")) + " = " + ChangeType(objRow)
            setproperty += "       " & ChangeType(objRow) & " = " & "value." & objRow("propertyCode")
            ' Comments are appended only when the option is ticked and the comment is non-empty,
            ' as a trailing VB comment on both lines.
            If cbxNeedComment.Checked And objRow("Comment") <> "" Then
                getProperty += "    '" & objRow("Comment")
                setproperty += "    '" & objRow("Comment")
            End If
            setproperty = setproperty + br
            getProperty = getProperty + br
        Next
        getProperty += "       Return obj" + br
        getProperty += "    End Get" + br
        setproperty += "    End Set" + br
        WebUIVB += getProperty + setproperty
        WebUIVB += "End Property" + br
        Me.WebUIVB.Text = WebUIVB
    End Sub
    ''' <summary>
    ''' datetime 的特殊格式
    ''' </summary>
    ''' <param name="objRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DateTimeFormat(ByVal objRow As DataRow) As String
        Dim fieldName As String = objRow("propertyCode")
        ' With the conversion option ticked, numeric and DateTime columns read through
        ' Utility.EmptyFormat; everything else, or any column when the option is off, reads the
        ' value directly.
        If ckxChangeType.Checked Then
            Select Case objRow("VBType")
                Case "Integer", "Long", "DateTime", "Double", "Decimal"
                    Return "Utility.EmptyFormat(value." + fieldName + ")"
                Case "DateTime"
                    Return "Utility.DateTimeFormat(value." + fieldName + ")"
                Case Else
                    Return "value." + fieldName + ""
            End Select
        Else
            Return "value." + fieldName + ""
        End If
    End Function
    ''' <summary>
    ''' 获取属性
    ''' </summary>
    ''' <param name="objRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetProperty(ByVal objRow As DataRow) As String
        Dim str As String = ""
        Dim fName As String = FirstUpper(objRow("propertyCode"))
        ' The doc block is written only for columns with a comment; the "" + guards against a
        ' DBNull value.
        If ("" + objRow("Comment")) <> "" Then
            str = "        ''' <summary>" + br
            ' With ck1 ticked, each "|" part of the comment becomes its own doc line; otherwise it
            ' stays one line with "|" turned into <br />, so "Name|Shown" becomes two lines or
            ' "Name<br />Shown".
            If ck1.Checked Then
                Dim tempAry() As String
                tempAry = objRow("Comment").Split("|")
                Dim ia As String
                For Each ia In tempAry
                    str += "        ''' " + ia.Trim + br
                Next
            Else
                str += "        ''' " + objRow("Comment").Replace("|", "<br />") + br
            End If

            str += "        ''' </summary>" + br
        End If
        ' The property is a plain get/set over the private field named with an underscore,
        ' matching the field written by TableToCode.
        str += "        Public Property " & fName & "() As " & objRow("VBType") + br
        str += "            Get " + br
        str += "                Return _" & fName + br
        str += "            End Get " + br
        str += "            Set(ByVal value As " & objRow("VBType") & ")" + br
        str += "                _" & fName & " = value" + br
        str += "            End Set " + br
        str += "        End Property" + br
        Return str
    End Function
    ''' <summary>
    ''' 查找主键标记
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetPk()
        ' Takes the first key row only, so a table with several identity columns uses the first
        ' one.
        For Each objRow As DataRow In tblClassProperty.Rows
            If "" + objRow("IsKey") = "1" Then
                pk = objRow("propertyCode")
                pkType = objRow("VBType").ToString.ToLower
                Exit For
            End If
        Next
        ' A key named "id" in any case is written as "ID".
        If pk.ToLower = "id" Then pk = "ID"
    End Sub
    ''' <summary>
    ''' 生成 IBatisMap 代码
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetIBatisMap()
        ' Refreshes pk and pkType for the ByID select, update and delete statements below.
        GetPk()
        Dim IBatisSB As New StringBuilder
        Dim selectItem As String = ""
        IBatisSB.Append("<?xml version=""1.0"" encoding=""UTF-8"" ?>" + br)
        IBatisSB.Append("<sqlMap namespace=""" + classNameStr.Text + """ xmlns=""http://ibatis.apache.org/mapping"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">" + br)
        '<!--命名别名-->
        IBatisSB.Append("   <alias>" + br)
        ' The alias type is composed from the program name, the namespace box and the class name,
        ' with the program name after the comma as the assembly.
        IBatisSB.Append("       <typeAlias alias=""" & classNameStr.Text & """ type=""GARBERO." & prgName.Text & "." + NamespaceStr.Text + "." & classNameStr.Text & "," & prgName.Text & """/>" + br)
        IBatisSB.Append("   </alias>" + br)
        '<!--resultMap是对返回结果的映射，name代表映射的类型，table是对应到那个表，column是对应到哪个字段，propertyCode代表对应到类的propertyCode-->
        IBatisSB.Append("   <resultMaps>" + br)
        IBatisSB.Append("       <resultMap id=""" & classNameStr.Text & "Result"" class=""" & classNameStr.Text & """>" + br)
        '<!--类型名-->
        For Each objRow As DataRow In tblClassProperty.Rows
            '<!--column="ID" 代表表中的列名 propertyCode="PKID" 代表类中的属性名 -->
            IBatisSB.Append("       <result property=""" + objRow("propertyCode") + """ column=""" + objRow("propertyCode") + """ /> " + br)
        Next
        IBatisSB.Append("       </resultMap>" + br)
        IBatisSB.Append("   </resultMaps>" + br)
        '<!--select标识所有查询的语句，type代表这个select语句解析后返回的对象类型ArrayList，id 是这个select语句的标示符 -->
        IBatisSB.Append("   <statements>" + br)
        IBatisSB.Append("      <select id=""Get" & classNameStr.Text & "s""  resultMap=""" & classNameStr.Text & "Result"">" + br)
        IBatisSB.Append("           Select ")
        ' Either lists every column or selects all with *; the list is built comma-first and
        ' TrimFirst removes the leading comma.
        If Not cbxSelectAll.Checked Then
            selectItem = ""
            '<!--这是一条普通的查询语句-->
            For Each objRow As DataRow In tblClassProperty.Rows
                selectItem += "              ," + objRow("propertyCode") + br
            Next
            IBatisSB.Append(br & "              " + _
                            TrimFirst(selectItem))
        Else
            IBatisSB.Append("*")
        End If
        IBatisSB.Append(br)
        IBatisSB.Append("               From " + tableList.Text + br)
        IBatisSB.Append("       </select>" + br)
        ' The ByID select extends the full select and only adds the WHERE on the key, so changes
        ' to the column list apply to both.
        IBatisSB.Append("      <select id=""Get" & classNameStr.Text + "ByID"" extends=""Get" & classNameStr.Text + "s"" parameterClass=""" + pkType + """ resultMap=""" & classNameStr.Text & "Result"">" + br)
        IBatisSB.Append("           WHERE " + pk + " = #value#" + br)
        IBatisSB.Append("       </select>" + br)
        IBatisSB.Append("      <insert id=""Insert" & classNameStr.Text + """>" + br)
        IBatisSB.Append("          Insert Into " & tableList.Text + " (" + br)
        selectItem = ""
        For Each objRow As DataRow In tblClassProperty.Rows
            selectItem += "              ," + objRow("propertyCode") + br
        Next
        IBatisSB.Append("              " + _
                        TrimFirst(selectItem) + br)
        IBatisSB.Append(vbTab + "    )Values(" + br)
        selectItem = ""
        For Each objRow As DataRow In tblClassProperty.Rows
            ' DateTime columns produce conditional fragments so an unset date is inserted as null
            ' instead of the default date.
            selectItem += dynamicDateTimeInsert(objRow)
        Next
        IBatisSB.Append("              " + _
                        TrimFirst(selectItem))
        IBatisSB.Append(br + vbTab + "    )" + br)
        ' The insert returns the new identity value, which matches the Long result of the
        ' generated Insert method.
        IBatisSB.Append("           SELECT @@identity" + br)
        IBatisSB.Append("       </insert>" + br)
        IBatisSB.Append("       <update id=""Update" & classNameStr.Text + """>" + br)
        IBatisSB.Append("           Update " + tableList.Text + " Set " + br)
        selectItem = ""
        For Each objRow As DataRow In tblClassProperty.Rows
            ' The key column is excluded from SET and used only in the WHERE.
            If objRow("IsKey") <> "1" Then
                selectItem += dynamicDateTimeUpdate(objRow)
            End If
        Next
        IBatisSB.Append("              " + _
                        TrimFirst(selectItem))
        IBatisSB.Append(br + "           WHERE " + pk + " = #" + pk + "#" + br)
        IBatisSB.Append("       </update>" + br)
        ' The batch update repeats one UPDATE per element of the ArrayList parameter, referring to
        ' each element's properties as #[].Name#.
        IBatisSB.Append("       <update id=""Update" & classNameStr.Text + "s""  parameterClass=""ArrayList"">" + br)
        IBatisSB.Append("           <iterate close="""" conjunction="""" open="""">" + br)
        IBatisSB.Append("               Update " + tableList.Text + " Set " + br)
        selectItem = ""
        For Each objRow As DataRow In tblClassProperty.Rows
            If objRow("IsKey") <> "1" Then
                selectItem += "               ," + objRow("propertyCode") + " = " + "#[]." + objRow("propertyCode") + "#" + br
            End If
        Next
        IBatisSB.Append("               " + _
                        TrimFirst(selectItem))
        IBatisSB.Append(br + "               WHERE " + pk + " = #[]." + pk + "#" + br)
        IBatisSB.Append("           </iterate>" + br)
        IBatisSB.Append("       </update>" + br)
        ' Delete takes a single key value of type pkType, bound as #value#.
        IBatisSB.Append("       <delete id=""Delete" & classNameStr.Text & """ parameterClass=""" + pkType + """>" + br)
        IBatisSB.Append("           Delete From " + tableList.Text + " WHERE " + pk + " = #value# " + br)
        IBatisSB.Append("       </delete>" + br)
        IBatisSB.Append("   </statements>" + br)
        IBatisSB.Append("</sqlMap>")
        IBatisMap.Text = IBatisSB.ToString
    End Sub
    Private Function dynamicDateTimeUpdate(ByVal objRow As DataRow) As String
        Dim str As String = ""
        Dim fieldName As String = objRow("propertyCode")
        If objRow("VBType") = "DateTime" Then
            ' When the property differs from the default DateTime value the column is set from the
            ' property; when it equals that value the column is set to Null.
            str = str + "           <isNotEqual compareValue=""0001-1-1 0:00:00"" property=""" + fieldName + """>" + br
            str = str + "               ," + fieldName + "=#" + fieldName + "#" + br
            str += "           </isNotEqual>" + br
            str = str + "           <isEqual compareValue=""0001-1-1 0:00:00"" property=""" + fieldName + """>" + br
            str = str + "               ," + fieldName + "=Null" + br
            str += "           </isEqual>" + br
            Return str
        Else
            ' Non-date columns give a plain comma-first assignment such as ",Name = #Name#".
            Return "              ," + fieldName + " = #" + fieldName + "#" + br
        End If
    End Function
    Private Function dynamicDateTimeInsert(ByVal objRow As DataRow) As String
        Dim str As String = ""
        Dim fieldName As String = objRow("propertyCode")
        If objRow("VBType") = "DateTime" Then
            ' Same idea as the update version: a set date is inserted as its parameter, a default
            ' date as null.
            str = str + "           <isNotEqual compareValue=""0001-1-1 0:00:00"" property=""" + fieldName + """>" + br
            str = str + "               ,#" + fieldName + "#" + br
            str += "           </isNotEqual>" + br
            str = str + "           <isEqual compareValue=""0001-1-1 0:00:00"" property=""" + fieldName + """>" + br
            str += "               ,null" + br
            str += "           </isEqual>" + br
            Return str
        Else
            Return "              ,#" + fieldName + "#" + br
        End If
    End Function
    ''' <summary>
    ''' Strips the leading comma of a comma-first list. "  ,Id" + br + "  ,Name" + br becomes " Id"
    ''' + br + "  ,Name". Trim also removes the trailing line break, so callers add their own.
    ''' </summary>
    Private Function TrimFirst(ByVal value As String) As String
        ' Trimming first means leading spaces and the final line break do not stop the comma
        ' check.
        value = value.Trim
        If value.Length > 0 AndAlso value.Substring(0, 1) = "," Then
            Return " " + value.Substring(1)
        Else
            Return value
        End If
    End Function
    Private Sub btnMakeClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeClass.Click
        ' Each generator writes its own box; GetIBatisMap and GetInterfaces look up the key
        ' themselves, so the order here does not affect pk.
        TableToCode()
        GetWebUICode()
        GetWebUIVBCode()
        GetIBatisMap()
        GetInterfaces()
    End Sub

    Private Sub btnSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveFile.Click
        Dim saveFile As New SaveFileDialog
        saveFile.AddExtension = True
        saveFile.DefaultExt = ".vb"
        saveFile.InitialDirectory = "E:\GARBERO\sourceCode\"
        saveFile.OverwritePrompt = True
        saveFile.FileName = classNameStr.Text + ".vb"
        saveFile.Filter = "VB files (*.vb)|*.vb"
        If saveFile.ShowDialog = DialogResult.OK Then
            ' Saves only the VB class, encoded as GB2312, replacing any existing file after the
            ' dialog's overwrite prompt.
            Dim sw As New StreamWriter(saveFile.FileName, False, System.Text.Encoding.GetEncoding("GB2312"))
            sw.Write(classText.Text)
            sw.Close()
        End If
    End Sub

    Private Sub tableList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tableList.SelectedIndexChanged
        ' Loads the columns first, since every generator below reads the rows it adds.
        GetTableList()
        changeSaveAllFileStatus()
        ' The DataTable gets its columns in Form1_Load, so after loading this is true and
        ' selecting a table regenerates every output.
        If tblClassProperty.Columns.Count > 0 Then
            btnMakeClass.Enabled = True
            TableToCode() : GetWebUICode() : GetWebUIVBCode() : GetIBatisMap() : GetInterfaces()
        End If
    End Sub

    Private Sub changeSaveAllFileStatus()
        ' Bulk save is allowed only with tables checked and the class tab (index 1) or SqlMap tab
        ' (index 4) open, the two outputs btnSaveAllFile can write.
        If tableList.CheckedItems.Count > 0 _
        And (Tabs.SelectedIndex = 1 Or Tabs.SelectedIndex = 4) Then
            btnSaveAllFile.Enabled = True
        Else
            btnSaveAllFile.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Handles both options that affect only the control-binding property, so only that output is
    ''' regenerated.
    ''' </summary>
    Private Sub ckxChangeType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckxChangeType.CheckedChanged, cbxNeedComment.CheckedChanged
        GetWebUIVBCode()
    End Sub

    ''' <summary>
    ''' Both options affect only the HTML output.
    ''' </summary>
    Private Sub cbxDataCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxDataCheck.CheckedChanged, HTMLCode.CheckedChanged
        GetWebUICode()
    End Sub

    ''' <summary>
    ''' These three options change only the class text.
    ''' </summary>
    Private Sub ck1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ck1.CheckedChanged, cbxImports.CheckedChanged, cbxAddSoreObj.CheckedChanged
        TableToCode()
    End Sub
    Private Sub txtKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey.TextChanged
        ' Rebuilds the list from the file on every change of the search key.
        SetTableList()
    End Sub

    Private Sub open2File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles open2File.Click
        FrmReplace2File.Visible = True
    End Sub

    Private Sub btnSaveAllFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAllFile.Click
        Dim fileLocation As New FolderBrowserDialog
        Dim savePath As String = ""
        Dim extName As String = ".vb"
        Dim code As String = ""
        Dim i As Integer
        fileLocation.Description = "请选择生成文件存放目录"
        fileLocation.SelectedPath = "E:\GARBERO\sourceCode\"
        If fileLocation.ShowDialog = DialogResult.OK Then
            ' The SqlMap tab saves .xml files; any other allowed tab saves the class as .vb.
            savePath = fileLocation.SelectedPath + "\"
            If Tabs.SelectedIndex = 4 Then extName = ".xml"
            For Each i In tableList.CheckedIndices
                ' Selecting each checked table raises SelectedIndexChanged, which reloads its
                ' columns and regenerates all output, so the class name and code read next belong
                ' to that table.
                tableList.SetSelected(i, True)
                If Tabs.SelectedIndex = 4 Then code = IBatisMap.Text Else code = classText.Text
                ' The file is named after the generated class name, and the False flag overwrites
                ' any existing file.
                saveFile(savePath + classNameStr.Text + extName, False, code)
            Next
        End If
    End Sub
    Public Sub saveFile(ByVal path As String, ByVal WriteOver As Boolean, ByVal code As String)
        ' WriteOver is passed as StreamWriter's append flag: True appends, False replaces the
        ' file.
        Dim sw As New StreamWriter(path, WriteOver, System.Text.Encoding.GetEncoding("GB2312"))
        sw.Write(code)
        sw.Close()
    End Sub

    Private Sub Tabs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabs.SelectedIndexChanged
        ' Switching tabs can enable or disable bulk save, which depends on the open tab.
        changeSaveAllFileStatus()
    End Sub

    Private Sub cbxCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxCheckAll.CheckedChanged
        Dim i As Integer
        ' Checking items does not change the selection, so no code is regenerated here.
        For i = 0 To tableList.Items.Count - 1
            tableList.SetItemChecked(i, cbxCheckAll.Checked)
        Next
        changeSaveAllFileStatus()
    End Sub

    Private Sub cbxSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSelectAll.CheckedChanged
        ' Only the SqlMap depends on the select-all choice.
        GetIBatisMap()
    End Sub
End Class
