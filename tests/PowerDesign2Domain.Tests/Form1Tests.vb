Imports System.IO

''' <summary>The jobs of the main window, driven through its controls as a user would.</summary>
Public Class Form1Tests
    Inherits ProgramTest

    <Fact>
    Public Sub StartShowsWindowAndOpenedModelListsItsTables()
        ' StartWithSample opens the sample model through the load button before the lambda runs,
        ' so the list already reflects the file that XmlFilePath names.
        StartWithSample(
            Sub(window)
                Assert.True(window.Visible)
                Assert.Equal(Sample, Find(window, "XmlFilePath").Text)
                ' The array comparison is ordered, so this also fixes the order in which the table
                ' codes are listed.
                Assert.Equal({"tblOrder", "tblOrderLine", "devUser", "Product"}, Tables(window))
            End Sub)
    End Sub

    <Fact>
    Public Sub FilterKeepsTablesStartingWithKeyAndSelectsSingleMatch()
        StartWithSample(
            Sub(window)
                ' An upper-case key still keeps the two "tbl" tables, so matching is by prefix and
                ' ignores case.
                Find(window, "txtKey").Text = "TBLORDER"
                Assert.Equal({"tblOrder", "tblOrderLine"}, Tables(window))
                ' With two matches nothing is selected, so the class name stays empty.
                Assert.Equal("", Find(window, "classNameStr").Text)
                ' One match is selected at once, which fills the class tab with the class for
                ' devUser, its name given without the "dev" prefix.
                Find(window, "txtKey").Text = "devu"
                Assert.Equal({"devUser"}, Tables(window))
                Assert.Contains("Public Class User", Find(window, "classText").Text)
                ' An empty key brings back every table, not just the last matches.
                Find(window, "txtKey").Text = ""
                Assert.Equal(4, Tables(window).Length)
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectingTableShowsItsFieldsAndFillsEveryTab()
        StartWithSample(
            Sub(window)
                ' Selecting index 0 loads tblOrder. Every later test in this file starts from this
                ' selection, so the texts asserted below are this table's output.
                Find(window, "tableList").SetSelected(0, True)
                Assert.Equal("Order", Find(window, "classNameStr").Text)
                Assert.Equal("订单", Find(window, "ClassComment").Text)
                ' Fields reads the grid's DataSource, so these rows are the ones the code
                ' generators work from.
                Dim rows As DataRowCollection = Fields(window).Rows
                Assert.Equal(8, rows.Count)
                ' Each row holds seven items: position as a string, code, SQL type, VB type,
                ' comment and two DateTime values taken from the model.
                Assert.Equal(New Object() {"1", "Id", "int", "Long", "编号", New DateTime(2010, 1, 1, 8, 0, 0), New DateTime(2010, 1, 1, 9, 0, 0)}, rows(0).ItemArray)
                ' The grid keeps the raw comment with its "|" separators; each generator reshapes
                ' it in its own way.
                Assert.Equal("状态|0 未付|1 已付", rows(5)("Comment"))
                ' Selection alone fills every tab, with no press of the make button.
                For Each tab As String In {"classText", "WebUI", "WebUIVB", "IBatisMap"}
                    Assert.Contains("OrderNo", Find(window, tab).Text)
                Next
                Assert.Contains("IOrder", Find(window, "InterfacesCode").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClassCodeOptionsRegenerateText()
        StartWithSample(
            Sub(window)
                Find(window, "tableList").SetSelected(0, True)
                Dim code As TextBox = Find(window, "classText")
                ' By default the "|" parts of a comment are joined with <br /> on one summary
                ' line, and no Imports line is written.
                Assert.Contains("        ''' 状态<br />0 未付<br />1 已付" & vbCrLf, code.Text)
                Assert.DoesNotContain("Imports", code.Text)
                ' Checking ck1 adds a constructor taking every column (its absence is checked
                ' below once ck1 is cleared). The comment then reads as a param with spaces
                ' between parts, and as summary lines with one line per part.
                Find(window, "ck1").Checked = True
                Assert.Contains("        ''' <param name=""Status"">状态 0 未付 1 已付</param>" & vbCrLf, code.Text)
                ' The last parameter has no trailing comma, and the closing parenthesis gets its
                ' own line.
                Assert.Contains("           ByVal IsPaid As Boolean, _" & vbCrLf & "           ByVal Memo As String _" & vbCrLf & "            )" & vbCrLf, code.Text)
                Assert.Contains("            _Memo = Memo" & vbCrLf & "        End Sub", code.Text)
                Assert.Contains("        ''' 状态" & vbCrLf & "        ''' 0 未付" & vbCrLf, code.Text)
                ' cbxImports puts the Imports line first in the text.
                Find(window, "cbxImports").Checked = True
                Assert.StartsWith("Imports GARBERO.MyGlobal.Base.Domain" & vbCrLf, code.Text)
                ' cbxAddSoreObj adds a store field and an assignment of its StoreID to the base
                ' class's _StoreId.
                Find(window, "cbxAddSoreObj").Checked = True
                Assert.Contains("        Private _GARBEROStore As New GARBEROStore", code.Text)
                Assert.Contains("                MyBase._StoreId = _GARBEROStore.StoreID", code.Text)
                ' InheritsClass is changed before ck1 is cleared, so the assertions below see both
                ' changes. They don't tell which change triggered the new text.
                Find(window, "InheritsClass").Text = "BaseDomain"
                Find(window, "ck1").Checked = False
                Assert.Contains("    Public Class Order" & vbCrLf & "        Inherits BaseDomain" & vbCrLf, code.Text)
                ' The key is written as "ID" here, although the column is "Id".
                Assert.Contains("           MyBase.DBTableName = ""tblOrder""" & vbCrLf & "           MyBase.DBPKFieldName = ""ID""", code.Text)
                Assert.DoesNotContain("Sub New( _", code.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub WebUIMarkupFollowsItsOptions()
        StartWithSample(
            Sub(window)
                Find(window, "tableList").SetSelected(0, True)
                Dim markup As TextBox = Find(window, "WebUI")
                ' By default an int column becomes a checked msi:TextBox with DataType Int, in a
                ' table row with its comment as the label and a Literal after it.
                Assert.Contains("<tr><td>编号</td><td><msi:TextBox ID=""Id"" runat=""server""  CssClass=""SmallSize DataCheck"" DataType=""Int""></msi:TextBox></td><td><asp:Literal ID=""Literal_Id"" runat=""server"" ></asp:Literal></td></tr>", markup.Text)
                ' A datetime column gets the SetDay class, followed by the column comment as a VB
                ' comment.
                Assert.Contains("<msi:TextBox ID=""OrderDate""  runat=""server"" CssClass=""SetDay""></msi:TextBox>                '下单时间", markup.Text)
                ' Clearing HTMLCode drops the layout in which runat comes before CssClass.
                Find(window, "HTMLCode").Checked = False
                Assert.DoesNotContain("runat=""server"" CssClass", markup.Text)
                ' Clearing cbxDataCheck removes every msi: control and every MaxLength, so numeric
                ' columns such as Amount fall back to a plain asp:TextBox.
                Find(window, "cbxDataCheck").Checked = False
                Assert.DoesNotContain("msi:", markup.Text)
                Assert.DoesNotContain("MaxLength", markup.Text)
                Assert.Contains("<asp:TextBox ID=""Amount"" runat=""server"" ></asp:TextBox>", markup.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub WebUIVBPropertyFollowsItsOptions()
        StartWithSample(
            Sub(window)
                Find(window, "tableList").SetSelected(0, True)
                Dim code As TextBox = Find(window, "WebUIVB")
                ' The getter builds a new object from the controls. With ckxChangeType checked, an
                ' int column is read through .Value, and each line ends with the column comment.
                Assert.StartsWith("Private Property ObjOrder() As Order" & vbCrLf & "    Get" & vbCrLf & "       Dim obj As New Order" & vbCrLf & "       obj.Id = Id.Value    '编号" & vbCrLf, code.Text)
                ' String columns use .Text even while ckxChangeType is checked; only typed columns
                ' switch to .Value.
                Assert.Contains("       OrderNo.Text = value.OrderNo    '订单号" & vbCrLf, code.Text)
                Assert.Contains("       OrderDate.Value = value.OrderDate    '下单时间" & vbCrLf, code.Text)
                ' Clearing ckxChangeType turns every .Value into .Text.
                Find(window, "ckxChangeType").Checked = False
                Assert.DoesNotContain(".Value", code.Text)
                ' Clearing cbxNeedComment drops the trailing comments, so the line ends right
                ' after the value.
                Find(window, "cbxNeedComment").Checked = False
                Assert.Contains("       Id.Text = value.Id" & vbCrLf, code.Text)
                ' The text ends with a line break, unlike the interface text, which ends on End
                ' Namespace.
                Assert.EndsWith("    End Set" & vbCrLf & "End Property" & vbCrLf, code.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub IBatisMapHoldsStatementsOfTable()
        StartWithSample(
            Sub(window)
                Find(window, "tableList").SetSelected(0, True)
                Dim map As TextBox = Find(window, "IBatisMap")
                ' The alias type joins a fixed prefix, the namespace box, the class name and
                ' ",Account". The make test below shows the namespace part following the box.
                Assert.Contains("<typeAlias alias=""Order"" type=""GARBERO.Account.GARBERO.Domain.Order,Account""/>", map.Text)
                Assert.Contains("       <result property=""Memo"" column=""Memo"" /> ", map.Text)
                ' cbxSelectAll is checked by default, so the list select is "Select *".
                Assert.Contains("           Select *" & vbCrLf & "               From tblOrder", map.Text)
                ' Select by key extends the list select and takes a long, because this table's key
                ' is an int column.
                Assert.Contains("<select id=""GetOrderByID"" extends=""GetOrders"" parameterClass=""long"" resultMap=""OrderResult"">" & vbCrLf & "           WHERE ID = #value#", map.Text)
                ' Update compares a datetime property with a zero date and writes Null for it in
                ' that case.
                Assert.Contains("           <isEqual compareValue=""0001-1-1 0:00:00"" property=""OrderDate"">" & vbCrLf & "               ,OrderDate=Null", map.Text)
                ' The key is the update's WHERE clause, never one of its SET items. Contains is
                ' case-sensitive, so "ID = #" in the WHERE clause doesn't trip the next check.
                Assert.Contains("              ,Memo = #Memo#" & vbCrLf & "           WHERE ID = #ID#", map.Text)
                Assert.DoesNotContain("Id = #", map.Text)
                Assert.Contains("Delete From tblOrder WHERE ID = #value#", map.Text)
                ' With cbxSelectAll cleared, the select names each column, one per line, with a
                ' leading comma on every line after the first.
                Find(window, "cbxSelectAll").Checked = False
                Assert.Contains("           Select " & vbCrLf & "               Id" & vbCrLf & "              ,OrderNo" & vbCrLf, map.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub InterfaceDeclaresMembersOfTable()
        StartWithSample(
            Sub(window)
                Find(window, "tableList").SetSelected(0, True)
                Dim code As String = Find(window, "InterfacesCode").Text
                ' The interface summary is the table comment followed by a fixed suffix.
                Assert.StartsWith("Imports GARBERO.Domain" & vbCrLf & "Namespace Persistence.Interfaces" & vbCrLf & "        ''' <summary>" & vbCrLf & "        ''' 订单接口", code)
                Assert.Contains("    Public Interface IOrder" & vbCrLf, code)
                ' Insert returns the new key as Long.
                Assert.Contains("        ''' <returns>插入订单的主键ID</returns>" & vbCrLf & "        Function Insert(ByVal objOrder As Order) As Long", code)
                ' Delete takes an array of keys.
                Assert.Contains("        ''' <param name=""ID"">订单主键数组</param>" & vbCrLf & "        Sub Delete(ByVal ID() As Long)", code)
                Assert.Contains("        Function GetOrder(ByVal ID As Long) As Order", code)
                Assert.EndsWith("    End Interface" & vbCrLf & "End Namespace", code)
            End Sub)
    End Sub

    <Fact>
    Public Sub MakeCodeRegeneratesEveryTab()
        StartWithSample(
            Sub(window)
                Find(window, "tableList").SetSelected(0, True)
                ' Edits to the name, namespace and grid take no effect until btnMakeClass is
                ' pressed, and then every tab is rebuilt from them.
                Find(window, "classNameStr").Text = "Bill"
                Find(window, "NamespaceStr").Text = "Shop.Domain"
                ' Row 1 is OrderNo, a varchar column. Setting its VB type to Double changes the
                ' class field, and the markup becomes a checked msi:TextBox with no MaxLength, so
                ' the markup follows the VB type, not the SQL type.
                Find(window, "dgw").Rows(1).Cells("VBType").Value = "Double"
                Find(window, "btnMakeClass").PerformClick()
                Assert.Contains("Namespace Shop.Domain" & vbCrLf, Find(window, "classText").Text)
                Assert.Contains("        Private _OrderNo As Double" & vbCrLf, Find(window, "classText").Text)
                Assert.Contains("<msi:TextBox ID=""OrderNo"" runat=""server""  CssClass=""SmallSize DataCheck"">", Find(window, "WebUI").Text)
                Assert.StartsWith("Private Property ObjBill() As Bill", Find(window, "WebUIVB").Text)
                Assert.Contains("type=""GARBERO.Account.Shop.Domain.Bill,Account""", Find(window, "IBatisMap").Text)
                Assert.Contains("    Public Interface IBill", Find(window, "InterfacesCode").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesClassCodeInGB2312()
        StartWithSample(
            Sub(window)
                Find(window, "tableList").SetSelected(0, True)
                Dim file As String = Path.Combine(NewFolder(), "Order.vb")
                ' The answer is armed before the click because the save dialog is modal;
                ' PerformClick doesn't return until the timer closes it.
                AnswerDialog(file)
                Find(window, "btnSaveFile").PerformClick()
                ' Reading the file back as GB2312 and comparing it whole checks both the encoding
                ' and that nothing is added or dropped.
                Assert.Equal(Find(window, "classText").Text, IO.File.ReadAllText(file, GB2312))
            End Sub)
    End Sub

    <Fact>
    Public Sub BatchWritesCodeOfEachCheckedTableFromClassOrMapTab()
        StartWithSample(
            Sub(window)
                Dim saveAll As Button = Find(window, "btnSaveAllFile")
                Dim tabs As TabControl = Find(window, "Tabs")
                ' Tab 1 is the class tab. Save-all stays disabled there until some table is
                ' checked.
                tabs.SelectedIndex = 1
                Assert.False(saveAll.Enabled)
                Find(window, "cbxCheckAll").Checked = True
                Assert.True(saveAll.Enabled)
                Dim folder As String = NewFolder()
                ' Each AnswerDialog answers one dialog only, so a second save needs a fresh call.
                AnswerDialog(folder)
                saveAll.PerformClick()
                ' There is one .vb file per checked table, named by class name, so the known
                ' prefixes are dropped from the file names (OrderLine.vb, User.vb).
                Assert.Equal(4, Directory.GetFiles(folder, "*.vb").Length)
                Assert.Contains("    Public Class OrderLine" & vbCrLf, File.ReadAllText(Path.Combine(folder, "OrderLine.vb"), GB2312))
                Assert.Contains("    ''' 订单" & vbCrLf & "    ''' </summary>", File.ReadAllText(Path.Combine(folder, "Order.vb"), GB2312))
                ' Tab 4 is the map tab; here the same button writes one .xml per table instead.
                tabs.SelectedIndex = 4
                AnswerDialog(folder)
                saveAll.PerformClick()
                Assert.Contains("Delete From devUser WHERE UserId", File.ReadAllText(Path.Combine(folder, "User.xml"), GB2312))
                ' After the batch the map tab holds Product's map, the last table in the list, and
                ' Product.xml matches it exactly.
                Assert.Equal(Find(window, "IBatisMap").Text, File.ReadAllText(Path.Combine(folder, "Product.xml"), GB2312))
                ' Tab 2 disables save-all even though tables are still checked.
                tabs.SelectedIndex = 2
                Assert.False(saveAll.Enabled)
                tabs.SelectedIndex = 4
                ' Unchecking all tables disables save-all again on a tab that allows it.
                Find(window, "cbxCheckAll").Checked = False
                Assert.False(saveAll.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingRemembersSettingsForNextStart()
        StartWithSample(
            Sub(window)
                ' Closing the window through the harness is what writes these values to
                ' PowerDesign2Domain.exe.config.
                Find(window, "NamespaceStr").Text = "Shop.Domain"
                Find(window, "prgName").Text = "Shop"
                Find(window, "txtKey").Text = "tbl"
            End Sub)
        ' The model path is stored split into folder and file name, so the two are joined before
        ' comparing.
        Dim settings As Dictionary(Of String, String) = XElement.Load(Config).<appSettings>.<add>.ToDictionary(Function(add) add.@key, Function(add) add.@value)
        Assert.Equal(Sample, settings("FilePath") & settings("FileName"))
        Assert.Equal("tbl", settings("SearchKey"))
        ' No model is passed, so the path, namespace and program name on restart come from the
        ' settings just written.
        StartProgram(
            Sub(window)
                Assert.Equal(Sample, Find(window, "XmlFilePath").Text)
                Assert.Equal("Shop.Domain", Find(window, "NamespaceStr").Text)
                Assert.Equal("Shop", Find(window, "prgName").Text)
                ' The list shows all four tables, not the two that the saved key "tbl" would keep.
                Assert.Equal(4, Tables(window).Length)
            End Sub)
    End Sub
End Class
