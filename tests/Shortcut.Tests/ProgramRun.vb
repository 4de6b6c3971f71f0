Imports System.IO
Imports System.Runtime.InteropServices
Imports Friend_of_Shortcut

''' <summary>
''' Runs 003 from its start as a trial user, as a new process would: each test gets a fresh home
''' folder (args(0) = home/Friend_of_Shortcut.exe) and new module state. A Timer drives the forms;
''' every wait has a deadline.
''' </summary>
Friend Module ProgramRun
    <DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(argc As Integer, <MarshalAs(UnmanagedType.LPArray, ArraySubType:=UnmanagedType.LPStr)> argv As String()) As Integer
    End Function

    ''' <summary>The program's home folder in this test: Proc, History, Watcher, Image and Temp live here.</summary>
    Friend Home As String
    ''' <summary>The first message box of the run (the trial notice), answered by the driver.</summary>
    Friend Notice As String
    ''' <summary>True lets the end form run its own saves and close; otherwise it is closed at once.</summary>
    Friend KeepEndForm As Boolean

    ''' <summary>
    ''' Disposes an end form left by the last test (closed early, its timers would still save a
    ''' master), renews the module state, swaps the last test's home folder for a new one, sets
    ''' the trial registry's default options (a test may set options before Run, which saves them)
    ''' and the button widths that the start sets, which a form opened on its own shows.
    ''' </summary>
    Friend Sub NewHome()
        Friend_of_Shortcut.My.MyProject.Forms.Friend_Ended_Form = Nothing
        GetType(Friend_Module_Table).TypeInitializer.Invoke(Nothing, Nothing)
        Notice = Nothing
        KeepEndForm = False
        If Home IsNot Nothing Then Directory.Delete(Home, True)
        Home = Path.Combine(Path.GetTempPath(), "shortcut_tests_" & Guid.NewGuid().ToString("N"))
        mono_runtime_set_main_args(1, {Path.Combine(Home, "Friend_of_Shortcut.exe")})
        Friend_Module_Table.dcProgram_Home_Dir = Home
        Friend_Module_Table.dcProgram_Proc_File_Dir = Home & Friend_Module_Table.dcProgram_Proc_Dir
        Friend_Module_Table.dcProgram_History_File_Dir = Home & Friend_Module_Table.dcProgram_History_Dir
        Friend_Module_Table.dcProgram_Watcher_File_Dir = Home & Friend_Module_Table.dcProgram_Watcher_Dir
        For Each d In {Friend_Module_Table.dcProgram_Proc_File_Dir, Friend_Module_Table.dcProgram_History_File_Dir, Friend_Module_Table.dcProgram_Watcher_File_Dir}
            Directory.CreateDirectory(d)
        Next
        Friend_Module_Registry.Friend_Module_Registry_Initilaize()
        Friend_Module_Index_Access.Friend_Module_Index_Initilaize()
        Friend_Module_Table.dcProgram_Reg_Key_Version = Friend_Module_Table.dcProgram_key_Version
        Friend_Module_Table.dcProgram_Reg_Key_Number = Friend_Module_Table.dcProgram_key_Number
    End Sub

    ''' <summary>
    ''' Saves the trial registry, then the program's start. Each tick answers the trial notice, then
    ''' runs the current step (True moves on), and closes the end form unless KeepEndForm. Ends when
    ''' the program has (TERM, or Application.Exit has disposed the main form); past 60 s the run is
    ''' ended through its quit path.
    ''' </summary>
    Friend Sub Run(ParamArray steps As Func(Of Boolean)())
        Friend_Module_Registry.Friend_Module_Registry_Sub_Version_Save()
        Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Save()
        Dim stepNo = 0, main = Friend_of_Shortcut.My.MyProject.Forms.Friend_Main_Form
        Try
            Pump(Sub() main.Show(),
                 Sub()
                     Dim ok = Shown(Of Friend_Messge_OK_Form)()
                     If ok IsNot Nothing AndAlso Notice Is Nothing Then
                         Notice = Friend_Module_Table.dsMsgDialog_Msg
                         ok.Folder_Friend_Msg_OK_Button.PerformClick()
                     ElseIf Notice IsNot Nothing AndAlso stepNo < steps.Length AndAlso steps(stepNo)() Then
                         stepNo += 1
                     ElseIf Not KeepEndForm AndAlso Shown(Of Friend_Ended_Form)() IsNot Nothing Then
                         Shown(Of Friend_Ended_Form)().Close()
                     End If
                 End Sub,
                 Function() Friend_Module_Table.dfMenu_Form_Mode = "TERM" OrElse main.IsDisposed)
        Finally
            Using q As New Form With {.Opacity = 0, .ShowInTaskbar = False}, t As New Timer With {.Interval = 500}
                AddHandler t.Tick, Sub() q.Close()  ' takes the quit that the program's Application.Exit leaves for the next modal loop, seen once the queue is empty
                AddHandler q.Shown, Sub() t.Start()
                q.ShowDialog()
            End Using
            Friend_of_Shortcut.My.MyProject.Forms.Friend_Ended_Form = Nothing
        End Try
        Assert.Equal(steps.Length, stepNo)
    End Sub

    ''' <summary>Shows a dialog of the program on its own; each tick hands the top modal form to tick.</summary>
    Friend Sub ShowDialog(dialog As Form, tick As Action(Of Form))
        Pump(Sub() dialog.ShowDialog(), Sub() tick(Top()), Function() True)
        dialog.Dispose()
    End Sub

    ''' <summary>
    ''' Starts, then runs the message loop until done. A failing tick or 60 s end the program's
    ''' menu loop and close its dialogs (the loop runs inside them); the error is thrown after.
    ''' Then the timers of the forms it saw stop: some re-arm after their form is disposed.
    ''' </summary>
    Private Sub Pump(start As Action, tick As Action, done As Func(Of Boolean))
        Dim sw = Diagnostics.Stopwatch.StartNew(), failure As Exception = Nothing, seen As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               seen.UnionWith(Application.OpenForms.Cast(Of Form))
                               If failure Is Nothing AndAlso sw.Elapsed.TotalSeconds < 60 Then
                                   Try
                                       tick()
                                       Return
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                               End If
                               Friend_Module_Table.dtMain_Form_Return = "TERM"
                               Dim f = Top()
                               If f IsNot Nothing Then f.Close()
                           End Sub
        t.Start()
        Try
            start()
            Do Until done() OrElse sw.Elapsed.TotalSeconds > 90
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        Finally
            t.Dispose()  ' a timer left running would close the next test's forms
        End Try
        For Each f In seen
            For Each x In f.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(i) i.FieldType Is GetType(Timer))
                CType(x.GetValue(f), Timer)?.Stop()
            Next
        Next
        If failure IsNot Nothing Then Throw New Exception("a step failed", failure)
        Assert.True(sw.Elapsed.TotalSeconds < 60, "the run took over 60 s")
    End Sub

    Friend Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>The top visible modal form.</summary>
    Friend Function Top() As Form
        Return Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso x.Modal)
    End Function

    ''' <summary>A step that clicks a button later, so a dialog it opens runs outside the tick.</summary>
    Friend Function Click(b As Func(Of Button)) As Func(Of Boolean)
        Return Function()
                   Dim x = b()
                   If x Is Nothing OrElse Not x.Visible Then Return False
                   x.BeginInvoke(Sub() x.PerformClick())
                   Return True
               End Function
    End Function

    ''' <summary>Raises a mouse or key event on a control the way the user's press does.</summary>
    Friend Sub Raise(c As Control, name As String, e As EventArgs)
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>A step that quits the menu loop through the menu form.</summary>
    Friend ReadOnly Quit As Func(Of Boolean) = Function()
                                                   Dim m = Shown(Of Friend_Menu_Form)()
                                                   If m Is Nothing Then Return False
                                                   Friend_Module_Table.dtMain_Form_Return = "TERM"
                                                   m.Close()
                                                   Return True
                                               End Function
End Module
