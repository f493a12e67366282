Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as it starts: through its entry point, in an application domain of its own
''' whose base is the folder of PowerDesign2Domain.exe and whose settings are
''' PowerDesign2Domain.exe.config, laid anew from App.config before each test.
''' </summary>
Public MustInherit Class ProgramTest
    Public Shared ReadOnly Bin As String = Path.GetDirectoryName(New Uri(GetType(ProgramTest).Assembly.CodeBase).LocalPath) & Path.DirectorySeparatorChar
    Public Shared ReadOnly Config As String = Bin & "PowerDesign2Domain.exe.config"
    Public Shared ReadOnly Sample As String = Path.GetFullPath(Bin & "../../../../Sample.pdm")
    Public Shared ReadOnly GB2312 As Text.Encoding = Text.Encoding.GetEncoding("GB2312")
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>The text of the last message box that AnswerDialog closed.</summary>
    Public Shared Message As String

    Public Sub New()
        File.Copy(Bin & "PowerDesign2Domain.Tests.dll.config", Config, True)
    End Sub

    ''' <summary>
    ''' Starts the program, opens model through 载入文件 when one is given, calls test with the
    ''' main window, then closes the window as a user would.
    ''' </summary>
    Public Shared Sub StartProgram(ByVal test As Action(Of Form1), Optional ByVal model As String = Nothing)
        Dim domain As AppDomain = AppDomain.CreateDomain("PowerDesign2Domain", Nothing,
            New AppDomainSetup With {.ApplicationBase = Bin, .ConfigurationFile = Config})
        Try
            CType(domain.CreateInstanceAndUnwrap(GetType(ProgramRun).Assembly.FullName, GetType(ProgramRun).FullName), ProgramRun).Start(test, model)
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    Public Shared Sub StartWithSample(ByVal test As Action(Of Form1))
        StartProgram(test, Sample)
    End Sub

    ''' <summary>
    ''' Answers the next dialog that the program opens as a user would: enters path as the file
    ''' name, or selects it as the folder, and presses the dialog's default button. A message box
    ''' is closed and its text kept in Message.
    ''' </summary>
    Public Shared Sub AnswerDialog(Optional ByVal path As String = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                If Not dialog.Modal Then Return
                timer.Stop()
                Dim fileName As Control = Nothing
                For Each c As Control In dialog.Controls
                    If c.GetType Is GetType(ComboBox) Then fileName = c
                    If TypeOf c Is TreeView Then CObj(c.GetType.GetField("parentDialog", Hidden).GetValue(c)).SelectedPath = path
                Next
                If fileName IsNot Nothing Then fileName.Text = path
                Dim text As FieldInfo = dialog.GetType.GetField("msgbox_text", Hidden)
                If text IsNot Nothing Then Message = text.GetValue(dialog)
                dialog.AcceptButton.PerformClick()
            End Sub
        timer.Start()
    End Sub

    ''' <summary>The control of the window with this name.</summary>
    Public Shared Function Find(ByVal window As Form, ByVal name As String) As Object
        Return window.Controls.Find(name, True)(0)
    End Function

    ''' <summary>The table codes that the table list shows.</summary>
    Public Shared Function Tables(ByVal window As Form1) As String()
        Return CType(Find(window, "tableList"), CheckedListBox).Items.Cast(Of String).ToArray
    End Function

    ''' <summary>The table that the grid 字段列表 shows.</summary>
    Public Shared Function Fields(ByVal window As Form1) As DataTable
        Return Find(window, "dgw").DataSource
    End Function

    Public Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function
End Class

Public Class ProgramRun
    Inherits MarshalByRefObject

    Public Sub Start(ByVal test As Action(Of Form1), ByVal model As String)
        ' xunit's exceptions do not cross domains, so a failure comes back as its text.
        Dim failure As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                If Application.OpenForms.Count = 0 Then Return
                timer.Stop()
                Dim window As Form1 = Application.OpenForms(0)
                Try
                    If model IsNot Nothing Then
                        ProgramTest.AnswerDialog(model)
                        ProgramTest.Find(window, "btnLoadXml").PerformClick()
                    End If
                    test(window)
                Catch ex As Exception
                    failure = ex.ToString
                End Try
                window.Close()
            End Sub
        timer.Start()
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        If failure IsNot Nothing Then Throw New Exception(failure)
    End Sub
End Class
