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
    ''' A fresh main window, loaded as the program loads it, past the first-run welcome.
    ''' </summary>
    Public Function StartMain() As fMain
        IO.File.WriteAllLines(Application.StartupPath & "/PLM2 Settings.txt", {"[FirstRun]", "False", "[DefaultZoom]", "1"})
        Global.Power_Label_Maker.My.MyProject.Forms.fMain = Nothing
        Global.Power_Label_Maker.My.MyProject.Forms.fMain.Show()
        Application.DoEvents()
        IO.Directory.CreateDirectory(TestFolder)
        Return Global.Power_Label_Maker.My.MyProject.Forms.fMain
    End Function

    ''' <summary>
    ''' Runs TempAction, which opens a modal dialog or message box, and hands that window to
    ''' TempAnswer once it is shown. The message of a message box is read with MessageText.
    ''' </summary>
    Public Sub Answer(ByVal TempAction As Action, ByVal TempAnswer As Action(Of Form))
        Dim TempTimer As New Timer
        TempTimer.Interval = 200
        AddHandler TempTimer.Tick, Sub()
                                       For Each TempForm As Form In Application.OpenForms
                                           If TempForm.Modal AndAlso TempForm.Visible Then
                                               TempTimer.Stop()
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
    ''' Calls a private member of a form or class, such as a handler, as the program calls it.
    ''' </summary>
    Public Function CallPrivate(ByVal TempObject As Object, ByVal TempName As String, ParamArray TempArgs() As Object) As Object
        Return TempObject.GetType.GetMethod(TempName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(TempObject, TempArgs)
    End Function

    Public Function GetPrivate(ByVal TempObject As Object, ByVal TempName As String) As Object
        Return TempObject.GetType.GetField(TempName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(TempObject)
    End Function
End Module
