Imports System.IO

''' <summary>The jobs of the template window, opened through 以模板生成 on the main window.</summary>
Public Class TemplateTests
    Inherits ProgramTest

    ''' <summary>
    ''' Opens the template window and fills it to replace KEY in the template IKEY.vb, which is
    ''' written into a new folder that also takes the new files, with Cover and Fitment.
    ''' </summary>
    Public Shared Function OpenTemplateWindow(ByVal window As Form1) As FrmReplace2File
        ' The template window is not modal, so it is found in OpenForms; Single also checks that
        ' exactly one was opened.
        Find(window, "open2File").PerformClick()
        Dim template As FrmReplace2File = Application.OpenForms.OfType(Of FrmReplace2File).Single
        Dim folder As String = NewFolder()
        ' The template holds KEY twice, so the results show that every occurrence is replaced, not
        ' just the first.
        File.WriteAllText(Path.Combine(folder, "IKEY.vb"), "Public Interface IKEY '关键字 KEY")
        Find(template, "replacedText").Text = "KEY"
        ' fileNameList is a comma-separated list of words, and each word replaces KEY once.
        Find(template, "fileNameList").Text = "Cover,Fitment"
        Find(template, "templatePath").Text = Path.Combine(folder, "IKEY.vb")
        ' The save folder is the template's own folder, so new files sit next to IKEY.vb.
        Find(template, "savePath").Text = folder
        Return template
    End Function

    ''' <summary>Presses 生成 and closes the message that it shows.</summary>
    Public Shared Sub Generate(ByVal template As FrmReplace2File)
        ' Clearing Message makes sure the check below sees this press's message box and not an
        ' earlier one.
        Message = Nothing
        ' The result message box is modal, so the answer must be armed before the click.
        AnswerDialog()
        Find(template, "Button1").PerformClick()
        Assert.Equal("生成成功", Message)
    End Sub

    Public Shared Function ReadNewFile(ByVal template As FrmReplace2File, ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(Find(template, "savePath").Text, name), GB2312)
    End Function

    <Fact>
    Public Sub TemplateButtonOpensWindowWithDefaults()
        StartProgram(
            Sub(window)
                Find(window, "open2File").PerformClick()
                Dim template As FrmReplace2File = Application.OpenForms.OfType(Of FrmReplace2File).Single
                Assert.True(template.Visible)
                ' The default name pattern "I$.vb" puts each word in place of $, so Cover gives
                ' ICover.vb.
                Assert.Equal("I$.vb", Find(template, "fileNameFont").Text)
                Assert.False(Find(template, "cbxSingle").Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub ChooseButtonsFillTemplateAndFolder()
        StartProgram(
            Sub(window)
                Dim template As FrmReplace2File = OpenTemplateWindow(window)
                Dim folder As String = NewFolder()
                Dim file As String = Path.Combine(folder, "IKEY.vb")
                IO.File.WriteAllText(file, "")
                ' The file dialog is answered first; a second AnswerDialog is needed for the
                ' folder dialog that follows.
                AnswerDialog(file)
                Find(template, "SelectTemplate").PerformClick()
                Assert.Equal(file, Find(template, "templatePath").Text)
                AnswerDialog(folder)
                Find(template, "selectSavePath").PerformClick()
                Assert.Equal(folder, Find(template, "savePath").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub GenerateWritesFilePerWordNamedByPattern()
        StartProgram(
            Sub(window)
                Dim template As FrmReplace2File = OpenTemplateWindow(window)
                Generate(template)
                ' The file is named from the pattern and the word, and its text is the template
                ' with every KEY replaced by that word.
                Assert.Equal("Public Interface ICover '关键字 Cover", ReadNewFile(template, "ICover.vb"))
                Assert.Equal("Public Interface IFitment '关键字 Fitment", ReadNewFile(template, "IFitment.vb"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SingleFileHoldsOneCopyPerWord()
        StartProgram(
            Sub(window)
                Dim template As FrmReplace2File = OpenTemplateWindow(window)
                Find(template, "cbxSingle").Checked = True
                Generate(template)
                ' With cbxSingle checked, the copies go one after another into allCode.vb, each
                ' ending with a line break.
                Assert.Equal("Public Interface ICover '关键字 Cover" & vbCrLf & "Public Interface IFitment '关键字 Fitment" & vbCrLf, ReadNewFile(template, "allCode.vb"))
                ' No per-word file is written in this mode.
                Assert.False(File.Exists(Path.Combine(Find(template, "savePath").Text, "ICover.vb")))
            End Sub)
    End Sub

    <Fact>
    Public Sub ExistingFileIsAppendedToUnlessOverwriteIsChecked()
        StartProgram(
            Sub(window)
                Dim template As FrmReplace2File = OpenTemplateWindow(window)
                Find(template, "fileNameList").Text = "Cover"
                Generate(template)
                ' A second run appends to the existing file with no separator, so its text
                ' doubles.
                Generate(template)
                Assert.Equal("Public Interface ICover '关键字 Cover" & "Public Interface ICover '关键字 Cover", ReadNewFile(template, "ICover.vb"))
                Find(template, "cbxWriteOver").Checked = True
                Generate(template)
                ' With cbxWriteOver checked, the file is replaced and holds a single copy again.
                Assert.Equal("Public Interface ICover '关键字 Cover", ReadNewFile(template, "ICover.vb"))
            End Sub)
    End Sub
End Class
