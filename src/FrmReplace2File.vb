''' <summary>
''' Builds VB files from a template by replacing every occurrence of replacedText's text with each
''' comma-separated name from fileNameList. The two pickers fill templatePath and savePath. Button1
''' then either joins all the substituted copies into one allCode.vb or writes one file per name,
''' and every write goes through saveFile.
''' </summary>
Public Class FrmReplace2File
    Dim br As String = vbCrLf '换行字符串
    Dim PrjMyDirectory As String = "E:\GARBERO\sourceCode\"

    Private Sub LoadFile()
        Dim ofDig As OpenFileDialog = New OpenFileDialog()
        ofDig.InitialDirectory = PrjMyDirectory
        ofDig.Filter = "Text files (*.vb)|*.vb|All files (*.*)|*.*"
        ofDig.RestoreDirectory = True
        ofDig.Title = "请选择 VB 文件"
        If ofDig.ShowDialog = DialogResult.OK Then
            templatePath.Text = ofDig.FileName
        End If
    End Sub

    Private Sub LoadPath()
        Dim fbDig As FolderBrowserDialog = New FolderBrowserDialog()
        fbDig.Description = "请选择生成文件存放目录"
        fbDig.SelectedPath = PrjMyDirectory
        If fbDig.ShowDialog = DialogResult.OK Then
            savePath.Text = fbDig.SelectedPath
        End If
    End Sub

    Private Sub FrmReplace2File_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim code As String
        code = FileIO.FileSystem.ReadAllText(templatePath.Text)
        ' Split keeps spaces and empty entries, so "A, B" yields " B", and a trailing comma adds
        ' an empty name.
        Dim arr() As String = fileNameList.Text.Split(","c)
        Dim str As String, str1 As String
        Dim allCode As String
        If cbxSingle.Checked Then
            '单一文件合并代码
            allCode = ""
            For Each str In arr
                ' Each copy ends with CRLF, so "A,B" gives template(A) CRLF template(B) CRLF.
                allCode = allCode & code.Replace(replacedText.Text, str) & br
            Next
            saveFile(savePath.Text & "\allCode.vb", allCode)
        Else
            '生成多文件
            For Each str1 In arr
                ' For example, "$Dao.vb" with "User" gives savePath\UserDao.vb, and a pattern
                ' without "$" sends every name to one file.
                Dim path As String = savePath.Text & "\" & fileNameFont.Text.Replace("$", str1) '存放路径
                '保存文件
                saveFile(path, code.Replace(replacedText.Text, str1))
            Next
        End If
        MsgBox("生成成功")

    End Sub

    Private Sub saveFile(ByVal path As String, ByVal code As String)
        ' 创建一个文件写入流
        Dim fw As IO.StreamWriter
        ' Append mode is the inverse of cbxWriteOver: unchecked appends to an existing file,
        ' checked overwrites it.
        fw = New IO.StreamWriter(path, Not Me.cbxWriteOver.Checked, System.Text.Encoding.GetEncoding("GB2312"))
        '写入内容
        fw.Write(code)
        ' 关闭流
        fw.Close()
    End Sub

    Private Sub SelectTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectTemplate.Click
        LoadFile()
    End Sub

    Private Sub selectSavePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectSavePath.Click
        LoadPath()
    End Sub
End Class
