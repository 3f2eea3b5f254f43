<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's start as fMain_Load does it, and answers to the modal
''' dialogs and message boxes that the program's own handlers open.
''' </summary>
Public Module TestSupport
    Public Const TestFolder As String = "/tmp/plm2-tests/"

    ''' <summary>
    ''' Makes the program's Prg and General as fMain_Load does, without a window.
    ''' </summary>
    Public Sub StartProgram()
        Prg = New ProgramClass
        General = New GeneralClass
        IO.Directory.CreateDirectory(TestFolder)
    End Sub

    ''' <summary>
    ''' A fresh main window, loaded as the program loads it, past the first-run welcome, with more
    ''' settings lines if given.
    ''' </summary>
    Public Function StartMain(ParamArray TempSettings() As String) As fMain
        ' The old window saves the settings as it closes, so the new ones are written after.
        Global.Power_Label_Maker.My.MyProject.Forms.fMain = Nothing
        IO.File.WriteAllLines(Application.StartupPath & "/PLM2 Settings.txt", {"[FirstRun]", "False", "[DefaultZoom]", "1"}.Concat(TempSettings))
        Global.Power_Label_Maker.My.MyProject.Forms.fMain.Show()
        Application.DoEvents()
        IO.Directory.CreateDirectory(TestFolder)
        Return Global.Power_Label_Maker.My.MyProject.Forms.fMain
    End Function

    ''' <summary>
    ''' Runs TempAction, which opens modal dialogs or message boxes, and hands each of them to
    ''' TempAnswer once it is shown. The message of a message box is read with MessageText.
    ''' </summary>
    Public Sub Answer(ByVal TempAction As Action, ByVal TempAnswer As Action(Of Form))
        Dim TempTimer As New Timer
        Dim TempAnswered As New List(Of Form)
        TempTimer.Interval = 200
        AddHandler TempTimer.Tick, Sub()
                                       For Each TempForm As Form In Application.OpenForms
                                           If TempForm.Modal AndAlso TempForm.Visible AndAlso Not TempAnswered.Contains(TempForm) Then
                                               TempAnswered.Add(TempForm)
                                               TempAnswer(TempForm)
                                               Exit For
                                           End If
                                       Next
                                   End Sub
        TempTimer.Start()
        TempAction()
        TempTimer.Stop()
    End Sub

    ''' <summary>
    ''' Types TempText into a file dialog's name box or an input box and presses its OK, Open or
    ''' Save button; a message box is only confirmed.
    ''' </summary>
    Public Sub TypeAndConfirm(ByVal TempForm As Form, ByVal TempText As String)
        Dim TempControls As New Queue(Of Control)
        Dim TempButton As Button = Nothing
        TempControls.Enqueue(TempForm)
        While TempControls.Count > 0
            Dim TempControl As Control = TempControls.Dequeue
            If (TypeOf TempControl Is TextBox Or TempControl.GetType Is GetType(ComboBox)) AndAlso Not TempControl.Text.StartsWith("(") Then TempControl.Text = TempText
            If TypeOf TempControl Is Button AndAlso {"OK", "Open", "Save"}.Contains(TempControl.Text) Then TempButton = TempControl
            For Each TempChild As Control In TempControl.Controls
                TempControls.Enqueue(TempChild)
            Next
        End While
        TempButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Answers a message box with TempResult and gives back its text.
    ''' </summary>
    Public Function AnswerMessage(ByVal TempAction As Action, ByVal TempResult As DialogResult) As String
        Dim TempText As String = ""
        Answer(TempAction, Sub(TempForm)
                               TempText = MessageText(TempForm)
                               TempForm.DialogResult = TempResult
                           End Sub)
        Return TempText
    End Function

    Public Function MessageText(ByVal TempForm As Form) As String
        For Each TempField As Reflection.FieldInfo In TempForm.GetType.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If TempField.FieldType Is GetType(String) AndAlso TempField.Name.Contains("text") Then Return TempField.GetValue(TempForm)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Puts an xdg-open of the test's own first on PATH: it opens no browser, it writes down what
    ''' it was given, which Opened waits for and gives back.
    ''' </summary>
    Public Sub FakeOpener()
        IO.Directory.CreateDirectory(TestFolder & "bin")
        IO.File.WriteAllText(TestFolder & "bin/xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" > " & TestFolder & "opening.txt && mv " & TestFolder & "opening.txt " & TestFolder & "opened.txt" & vbLf)
        Process.Start("chmod", "+x " & TestFolder & "bin/xdg-open").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", TestFolder & "bin:" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Public Function Opened() As String
        Dim TempText As String = ""
        For TempCount As Integer = 1 To 100
            If IO.File.Exists(TestFolder & "opened.txt") Then
                TempText = IO.File.ReadAllText(TestFolder & "opened.txt").Trim
                IO.File.Delete(TestFolder & "opened.txt")
                Exit For
            End If
            Threading.Thread.Sleep(100)
        Next
        Return TempText
    End Function

    ''' <summary>
    ''' Calls a private member of a form or class, such as a handler, as the program calls it.
    ''' </summary>
    Public Function CallPrivate(ByVal TempObject As Object, ByVal TempName As String, ParamArray TempArgs() As Object) As Object
        Return TempObject.GetType.GetMethod(TempName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(TempObject, TempArgs)
    End Function

    Public Function GetPrivate(ByVal TempObject As Object, ByVal TempName As String) As Object
        Return TempObject.GetType.GetField(TempName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(TempObject)
    End Function
End Module
