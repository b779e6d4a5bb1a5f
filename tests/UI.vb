<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms as the program itself joins them: each test body on a new STA thread,
''' so that the My.Forms default instances are new, with the Windows principal that the
''' application framework sets for My.User, and with its message boxes answered by a timer.
''' </summary>
Module UI
    Function Program() As Desktop_Sorter_3.My.MyProject.MyForms
        Return Desktop_Sorter_3.My.MyProject.Forms
    End Function

    Function SettingsFile() As String
        Return Path.Combine(Application.StartupPath, "SETTINGS_" & Environment.UserName & ".DS3")
    End Function

    Sub Run(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim worker As New Thread(Sub()
                                     Thread.CurrentPrincipal = New WindowsPrincipal(WindowsIdentity.GetCurrent())
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ExceptionDispatchInfo.Capture(ex)
                                     End Try
                                     For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         If Not open.InvokeRequired Then open.Dispose()
                                     Next
                                 End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Writes the settings file beside the program, then opens the default MainForm, which loads it.
    ''' </summary>
    Function Start(ByVal folder As String, ByVal sorted As String, Optional ByVal simple As Boolean = False, Optional ByVal fade As Boolean = False) As Desktop_Sorter_3.MainForm
        File.WriteAllText(SettingsFile(), folder & vbNewLine & sorted & vbNewLine & "fade=" & fade & vbNewLine & "simple=" & simple)
        Program.MainForm.Show()
        Return Program.MainForm
    End Function

    ''' <summary>
    ''' Runs action while each message box it shows is answered with the next of answers (its first
    ''' button once they run out), and returns what the boxes said.
    ''' </summary>
    Function Answering(ByVal action As Action, ByVal ParamArray answers() As String) As List(Of String)
        Dim said As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If box.GetType().Name <> "MessageBoxForm" OrElse Not box.Visible OrElse Not answered.Add(box) Then Continue For
                                       Dim buttons() As Button = box.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                                       Dim answer As String = If(said.Count < answers.Length, answers(said.Count), buttons(0).Text)
                                       said.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                       buttons.First(Function(b) b IsNot Nothing AndAlso b.Text = answer).PerformClick()
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return said
    End Function

    Sub WaitUntil(ByVal done As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        Do Until done() OrElse DateTime.Now > limit
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Makes a new folder holding empty files of the given names, and returns its path.
    ''' </summary>
    Function NewFolder(ByVal ParamArray files() As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ds3-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        For Each name As String In files
            File.WriteAllText(Path.Combine(folder, name), "")
        Next
        Return folder
    End Function
End Module
