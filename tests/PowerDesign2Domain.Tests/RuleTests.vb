''' <summary>The rules that the generated code rests on, read from what the main window shows.</summary>
Public Class RuleTests
    Inherits ProgramTest

    <Fact>
    Public Sub ClassNameDropsKnownPrefixAndSqlTypesMapToVBTypes()
        StartWithSample(
            Sub(window)
                Dim names As New List(Of String)
                Dim types As New List(Of String)
                ' Selecting each index in turn rebuilds the grid, so the types are gathered table
                ' by table in list order.
                For i As Integer = 0 To 3
                    Find(window, "tableList").SetSelected(i, True)
                    names.Add(Find(window, "classNameStr").Text)
                    For Each row As DataRow In Fields(window).Rows
                        types.Add(row("SQLType") & "=" & row("VBType"))
                    Next
                Next
                ' The "tbl" and "dev" prefixes are dropped, and a name with neither prefix, such
                ' as Product, is kept as it is.
                Assert.Equal({"Order", "OrderLine", "User", "Product"}, names)
                ' Known SQL types map to VB types: int to Long, smallint to Integer, money to
                ' Decimal, bit to Boolean, float to Double, varchar and text to String. An empty
                ' SQL type also gives String, and unknown types such as uniqueidentifier or
                ' decimal(18,2) are copied unchanged.
                Assert.Equal({"int=Long", "varchar(20)=String", "varchar(200)=String", "datetime=DateTime", "money=Decimal",
                              "smallint=Integer", "bit=Boolean", "text=String", "int=Long", "float=Double",
                              "smallint=Integer", "=String", "varchar(10)=String", "uniqueidentifier=uniqueidentifier",
                              "decimal(18,2)=decimal(18,2)", "varchar(max)=String"}, types)
            End Sub)
    End Sub

    <Fact>
    Public Sub MaxLengthFollowsSqlLengthAndLongTextIsMultiLine()
        StartWithSample(
            Sub(window)
                Find(window, "tableList").SetSelected(0, True)
                Dim markup As String = Find(window, "WebUI").Text
                ' MaxLength is the number in varchar(n): 20 for OrderNo.
                Assert.Contains("<asp:TextBox ID=""OrderNo"" runat=""server""  MaxLength=""20"" ></asp:TextBox>", markup)
                ' varchar(200) keeps its MaxLength and is also made MultiLine.
                Assert.Contains("<asp:TextBox ID=""Remark"" runat=""server""  MaxLength=""200""  TextMode=""MultiLine"" ></asp:TextBox>", markup)
                ' A text column has no length, so it gets no MaxLength.
                Assert.Contains("<asp:TextBox ID=""Memo"" runat=""server"" ></asp:TextBox>", markup)
                Find(window, "tableList").SetSelected(3, True)
                markup = Find(window, "WebUI").Text
                ' Weight and Spec in Product also get no MaxLength attribute.
                Assert.Contains("<asp:TextBox ID=""Weight"" runat=""server"" ></asp:TextBox>", markup)
                Assert.Contains("<asp:TextBox ID=""Spec"" runat=""server"" ></asp:TextBox>", markup)
            End Sub)
    End Sub

    <Fact>
    Public Sub KeyFallsBackToLastKeyFoundWhenNoColumnIsIdentity()
        StartWithSample(
            Sub(window)
                Dim tables As CheckedListBox = Find(window, "tableList")
                ' tblOrderLine alone gives the key ID, with a long parameter.
                tables.SetSelected(1, True)
                Assert.Contains("<delete id=""DeleteOrderLine"" parameterClass=""long"">" & vbCrLf & "           Delete From tblOrderLine WHERE ID = #value#", Find(window, "IBatisMap").Text)
                ' devUser's key is UserId, with an integer parameter.
                tables.SetSelected(2, True)
                Assert.Contains("parameterClass=""integer"">" & vbCrLf & "           Delete From devUser WHERE UserId = #value#", Find(window, "IBatisMap").Text)
                ' Back on tblOrderLine, the key is still UserId, so a table without an identity
                ' column keeps the key from the table viewed before it.
                tables.SetSelected(1, True)
                Assert.Contains("parameterClass=""integer"">" & vbCrLf & "           Delete From tblOrderLine WHERE UserId = #value#", Find(window, "IBatisMap").Text)
                ' The interface's Delete names the carried-over key but declares it Long, while
                ' the map's parameter is integer.
                Assert.Contains("        Sub Delete(ByVal UserId As Long)", Find(window, "InterfacesCode").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub LeadingCommaOfEachListIsTrimmed()
        StartWithSample(
            Sub(window)
                Find(window, "tableList").SetSelected(0, True)
                Dim map As String = Find(window, "IBatisMap").Text
                ' Each list starts with its first item bare and puts a leading comma on every
                ' later line, both for the column names and for the #value# list.
                Assert.Contains("Insert Into tblOrder (" & vbCrLf & "               Id" & vbCrLf & "              ,OrderNo" & vbCrLf, map)
                Assert.Contains(")Values(" & vbCrLf & "               #Id#" & vbCrLf & "              ,#OrderNo#" & vbCrLf, map)
                ' The SET list starts at OrderNo because the key is left out.
                Assert.Contains("Update tblOrder Set " & vbCrLf & "               OrderNo = #OrderNo#" & vbCrLf & "              ,Remark = #Remark#" & vbCrLf, map)
                ' The second update form uses #[].Field# references and is indented one space
                ' deeper.
                Assert.Contains("Update tblOrder Set " & vbCrLf & "                OrderNo = #[].OrderNo#" & vbCrLf & "               ,Remark = #[].Remark#" & vbCrLf, map)
            End Sub)
    End Sub

    <Fact>
    Public Sub TableAndColumnWithoutCommentGiveEmptyComments()
        StartWithSample(
            Sub(window)
                ' devUser has no table comment, so ClassComment is empty and the class summary has
                ' an empty line.
                Find(window, "tableList").SetSelected(2, True)
                Find(window, "ck1").Checked = True
                Assert.Equal("", Find(window, "ClassComment").Text)
                Dim code As String = Find(window, "classText").Text
                Assert.Contains("    ''' <summary>" & vbCrLf & "    ''' " & vbCrLf & "    ''' </summary>", code)
                ' Column comments still fill the constructor params when they exist.
                Assert.Contains("        ''' 构造函数" & vbCrLf & "        ''' </summary>" & vbCrLf & "        ''' <param name=""UserId"">用户编号</param>" & vbCrLf & "        Sub New(", code)
                Assert.Contains("#Region ""属性""" & vbCrLf & "        ''' <summary>", code)
                ' A column without a comment gets no summary block, so its property follows the
                ' previous one after a single blank line.
                Assert.Contains("        End Property" & vbCrLf & vbCrLf & "        Public Property NickName() As String", code)
                ' The label cell of the markup row is left empty.
                Assert.Contains("<tr><td></td><td><asp:TextBox ID=""NickName"" runat=""server"" ></asp:TextBox>", Find(window, "WebUI").Text)
                Assert.Contains("       obj.NickName = NickName.Text" & vbCrLf, Find(window, "WebUIVB").Text)
                ' The interface summary holds only the fixed suffix.
                Assert.Contains("        ''' 接口" & vbCrLf, Find(window, "InterfacesCode").Text)
            End Sub)
    End Sub
End Class
