Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports Friend_of_Filer

' Each test starts the filer through its own start form on a folder made here, after the trial
' registry that setup leaves (trial flags 0/0). Mono keeps HKCU in $HOME/.mono/registry.
Public Class FilerTests
    Implements IDisposable

    ''' <summary>
    ''' Root of everything a test touches: the constructor wipes and rebuilds it, and Start hands it
    ''' to the filer as its home folder, so the Watcher, Temp, BackUp, History and Proc folders the
    ''' tests inspect all appear under it.
    ''' </summary>
    Private Shared ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "Filer.Tests")
    ''' <summary>
    ''' The default target folder: it holds one subfolder and three files, so the filer lists four
    ''' entries, with the subfolder on tab 1.
    ''' </summary>
    Private Shared ReadOnly Folder As String = Path.Combine(Home, "folder")
    Private Shared ReadOnly Sub_Folder As String = Path.Combine(Folder, "sub")
    ''' <summary>
    ''' Logged searches this file for lines such as "EXPLORER.EXE &lt;path&gt;" or "control.exe
    ''' &lt;path&gt;" to learn which outside program was started and with what argument; it is
    ''' deleted before each test so only that test's lines are found.
    ''' </summary>
    Private Shared ReadOnly StubsLog As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "stubs.log")
    ''' <summary>
    ''' Held as Object so forms are reached late bound by name, as Tab does with CallByName; a
    ''' My.Forms property gives the same default instance until that form is disposed, then a new
    ''' one.
    ''' </summary>
    Private Shared ReadOnly F As Object = Friend_of_Filer.My.MyProject.Forms

    ' The filer reads its arguments from the process command line; this gives the test host the
    ' command line a user's start gives the filer.
    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(argc As Integer, <MarshalAs(UnmanagedType.LPArray, ArraySubType:=UnmanagedType.LPStr)> argv As String()) As Integer
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this reset runs before every test; tests run
    ''' one at a time, which the shared module state in the filer needs.
    ''' </summary>
    Public Sub New()
        If Directory.Exists(Home) Then Directory.Delete(Home, True)
        Directory.CreateDirectory(Sub_Folder)
        For i = 1 To 3
            ' File sizes follow the number: f1.txt holds 1 byte, f3.txt 3 bytes, which the size
            ' sort test relies on.
            File.WriteAllText(Path.Combine(Folder, "f" & i & ".txt"), New String("x"c, i))
        Next
        ' File.Delete does not throw when the file is absent, so a first run needs no check.
        File.Delete(StubsLog)
        ' The False argument lets a missing key pass without an exception; removing the tree makes
        ' Start write every setting fresh rather than inherit an earlier test's.
        Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Key, False)
    End Sub

    ' Lets the filer's pending timers (a refresh after a file action) finish before its forms close.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Lets pending timers finish before the forms close.
        Wait(1.5)
        ' ToList copies the open forms first, because closing a form changes Application.OpenForms
        ' during the loop.
        For Each x In Application.OpenForms.Cast(Of Form).ToList()
            x.Close()
            x.Dispose()
        Next
    End Sub

    Private Shared Function Start(Optional target As String = Nothing) As Friend_Main_Filer_Form
        ' Builds the registry layout the filer expects, stamps it with the current version and
        ' number, then saves the home folder, so the filer finds a ready setup on start.
        Friend_Module_Registry_Initilaize()
        dcProgram_Reg_Key_Version = dcProgram_key_Version
        dcProgram_Reg_Key_Number = dcProgram_key_Number
        Friend_Module_Registry_Sub_Version_Save()
        dtOption_Home_Dir = Home
        Friend_Module_Registry_Sub_Registry_Save()
        ' Written after the general save, straight into the option key, so these three values hold
        ' whatever the save wrote.
        Using k = Registry.CurrentUser.CreateSubKey(drProgram_Option_OpenSubKey)
            k.SetValue("dtOption_Select_34", 1) ' history on
            k.SetValue("dtOption_Select_39", 10) ' menus close after 10 s
            k.SetValue("dtOption_Select_56", 1) ' log buttons on
        End Using
        ' These module fields are Shared and outlive a test, so each start puts them back to a
        ' closed, idle state.
        dcCommand_Entry = 0
        dtFolder_Form_Filer_Mode = "Close"
        Friend_Filer_Title_Button_Mode = "O"c
        ' The argument list is the program path, the folder to show (Folder when target is
        ' Nothing) and the word "Directory".
        Dim args = {Path.Combine(Home, "Friend_of_Filer.exe"), If(target, Folder), "Directory"}
        ' Set before the filer form is first touched, so its start-up code reads these arguments.
        mono_runtime_set_main_args(args.Length, args)
        ' The first access creates the form through My.Forms.
        Dim filer As Friend_Main_Filer_Form = F.Friend_Main_Filer_Form
        ' done is always True, so Run shows the filer and returns after its first check without
        ' pumping messages.
        Run(AddressOf filer.Show, Function() True)
        Return filer
    End Function

    ' Does act, then runs the message loop until done (at most 30 s). Every 200 ms each open form
    ' goes to answer, and message dialogs get OK.
    Private Shared Sub Run(act As Action, done As Func(Of Boolean), Optional answer As Action(Of Form) = Nothing)
        ' A Windows Forms timer, so Tick runs on the UI thread and only while messages are pumped,
        ' either in the loop below or in a modal dialog's own loop.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' Only visible forms are handled; ToList copies them because
                               ' clicking can close forms mid-loop.
                               For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible).ToList()
                                   If TypeOf m Is Friend_Messge_OK_Form Then CType(m, Friend_Messge_OK_Form).Folder_Friend_Msg_OK_Button.PerformClick()
                                   If answer IsNot Nothing Then answer(m)
                               Next
                           End Sub
        t.Start()
        ' act runs after the timer starts, so a modal dialog that act opens, and that blocks until
        ' answered, still gets ticks and can be answered.
        act()
        ' Run gives up after 30 s without failing; the assertions after it then report what did
        ' not happen.
        Dim limit = Now.AddSeconds(30)
        Do Until done() OrElse Now > limit
            ' DoEvents lets timers and clicks run; the short sleep keeps the wait from spinning
            ' the CPU.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        ' Disposing stops the ticks, so this call's answer cannot act on forms in a later Run.
        t.Dispose()
    End Sub

    Private Shared Sub Wait(seconds As Double)
        Dim limit = Now.AddSeconds(seconds)
        ' Pumps messages with an empty action until the time is up, answering any message dialog
        ' that opens meanwhile.
        Run(Sub()
            End Sub, Function() Now > limit)
    End Sub

    ' Chooses item n in the menu form when it opens.
    Private Shared Function Pick(n As Integer) As Action(Of Form)
        ' Acts only on the left menu form; for n = 9 it clicks Friend_Menu_Button_009.
        Return Sub(m)
                   If TypeOf m Is Friend_Left_Menu_Form Then Btn(m, "Friend_Menu_Button_" & n.ToString("000")).PerformClick()
               End Sub
    End Function

    Private Shared Sub Key(target As Form, k As Keys)
        ' Calls the protected OnKeyDown through reflection, so the form's KeyDown handling runs as
        ' if the key were pressed, without focus or real input; Keys.Alt Or Keys.D4 arrives as one
        ' KeyData value.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {New KeyEventArgs(k)})
    End Sub

    Private Shared Function Slot(entryPath As String) As Integer
        ' Tabs are numbered from 1 while dtIndex starts at 0, hence i - 1; with dtIndex(0) being
        ' sub, Slot(sub) is 1, and First throws if no entry matches.
        Return Enumerable.Range(1, dtFolder_Index_Ended_Entry).First(Function(i) dtIndex(i - 1).Path = entryPath)
    End Function

    ' Right-click on tab n (the tab's own "G" request), then waits for done and the file dialog.
    Private Shared Sub RightClick(n As Integer, done As Func(Of Boolean), answer As Action(Of Form))
        Dim name = "Friend_Index_" & n.ToString("000")
        ' The mode field is found by name in Friend_Module_Table, so tab 2 sets
        ' dtIndex_Form_002_Mode to "G" before its control method runs.
        GetType(Friend_Module_Table).GetField("dtIndex_Form_" & n.ToString("000") & "_Mode").SetValue(Nothing, "G"c)
        ' The wait also needs the file access form to be gone, so the next step does not begin
        ' while a file action is still open.
        Run(Sub() CallByName(Tab(n), name & "_Control", CallType.Method), Function() done() AndAlso AccessDone(), answer)
    End Sub

    ' A control of a filer form, by name (the designers declare them Friend).
    Private Shared Function Btn(o As Object, name As String) As Button
        ' The designers' controls are read as non-public instance properties by name, since the
        ' test cannot reach them directly.
        Return o.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(o)
    End Function

    Private Shared Function Tab(n As Integer) As Object
        ' For n = 2 this reads My.Forms.Friend_Index_002_Form.
        Return CallByName(F, "Friend_Index_" & n.ToString("000") & "_Form", CallType.Get)
    End Function

    Private Shared Function TabsOpen() As Boolean
        ' Tabs are found by the Name prefix and counted only while visible, since hidden tab forms
        ' stay in OpenForms.
        Return Application.OpenForms.Cast(Of Form).Any(Function(x) x.Name.StartsWith("Friend_Index_") AndAlso x.Visible)
    End Function

    Private Shared Function Logged(text As String) As Boolean
        ' A substring match anywhere in the log, so one line can satisfy several checks.
        Return File.Exists(StubsLog) AndAlso File.ReadAllText(StubsLog).Contains(text)
    End Function

    Private Shared Function AccessDone() As Boolean
        Return Not Application.OpenForms.OfType(Of Friend_File_Access_Form)().Any()
    End Function

    <Fact>
    Public Sub Start_Shows_Folder_As_Index_Tabs_With_Housekeeping()
        ' A BackUp subfolder aged ten days by its write time, which the start is expected to
        ' delete.
        Dim old = Path.Combine(Home, "BackUp", "20200101")
        Directory.CreateDirectory(old)
        Directory.SetLastWriteTime(old, Now.AddDays(-10))
        Start()
        ' Four entries: the subfolder plus the three files.
        Assert.Equal(4, dtFolder_Data_Ended_Entry)
        Assert.True(Tab(1).Visible)
        Assert.Contains("sub", CStr(Btn(Tab(1), "Friend_Index_Button").Text))
        ' Single also asserts exactly one start marker was written.
        Dim started = Directory.GetFiles(Path.Combine(Home, "Watcher"), "Process_*.Start")
        Assert.Contains(Folder, File.ReadAllText(started.Single()))
        Assert.False(Directory.Exists(old))
        Assert.True(Directory.Exists(Path.Combine(Home, "Temp")))
    End Sub

    <Fact>
    Public Sub Start_On_Over_32767_Files_Shows_The_Limit_And_Opens_Explorer()
        Dim big = Path.Combine(Home, "big")
        Directory.CreateDirectory(big)
        ' One shell makes the files: one by one under MONO_IOMAP takes minutes.
        Process.Start("sh", "-c ""cd '" & big & "' && seq 32768 | xargs touch""").WaitForExit()
        ' The limit dialog opens during Start, whose own Run has no answer, so a separate timer
        ' watches for the path form whose title holds the limit text, keeps that text and clicks
        ' its button.
        Dim shown As String = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each m In Application.OpenForms.OfType(Of Friend_File_Path_Form)().Where(Function(x) x.Folder_File_Title_Label.Text.Contains("制限値")).ToList()
                                   shown = m.Folder_File_Title_Label.Text
                                   m.Folder_File_Button.PerformClick()
                               Next
                           End Sub
        t.Start()
        Start(big)
        t.Dispose()
        ' Waits until the folder has been handed to the explorer program.
        Run(Sub()
            End Sub, Function() Logged("EXPLORER.EXE " & big))
        ' The count is shown with a thousands separator.
        Assert.Contains("ファイル ： 32,768 件", shown)
        Assert.True(Logged("EXPLORER.EXE " & big))
    End Sub

    <Fact>
    Public Sub Pages_Tabs_Shrink_And_Move()
        Dim many = Path.Combine(Home, "many")
        Directory.CreateDirectory(many)
        ' Eighty files are more than one page holds, so at least two pages exist.
        For i = 1 To 80
            File.WriteAllText(Path.Combine(many, "m" & i & ".txt"), "m")
        Next
        Dim filer = Start(many)
        Assert.True(dtPage_Last_Entry >= 2)
        ' DOWN moves to page 2, and the data button shows "< " and that page's first entry number.
        filer.Friend_Filer_Menu_DOWN_Button.PerformClick()
        Assert.Equal(2, dtPage_Proc_Entry)
        Assert.StartsWith("< " & dtPage(1).Folder_Start_Entry & " - ", filer.Friend_Filer_Data_Button.Text)
        filer.Friend_Filer_Menu_UP_Button.PerformClick()
        Assert.Equal(1, dtPage_Proc_Entry)
        filer.Friend_Filer_Index_Close_Button.PerformClick()
        Assert.False(TabsOpen())
        filer.Friend_Filer_Index_Open_Button.PerformClick()
        Assert.True(TabsOpen())
        Dim left = filer.Left
        ' The first click moves the filer to the screen edge, leaving only the image button's
        ' width showing; the second click returns it to its old position.
        filer.Friend_Filer_Title_Button.PerformClick()
        Assert.Equal(dcWindows_Max_Width - filer.Friend_Filer_Image_Button.Width, filer.Left)
        filer.Friend_Filer_Title_Button.PerformClick()
        Assert.Equal(left, filer.Left)
        ' Presses at x = 5, then moves and releases at x = -95, a drag of -100, so the stored left
        ' and tab 1 (kept 12 to the right of the filer) both move 100 to the left.
        Dim mouse = Function(name As String, x As Integer) GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(filer, {New MouseEventArgs(MouseButtons.Left, 1, x, 5, 0)})
        mouse("OnMouseDown", 5)
        mouse("OnMouseMove", -95)
        mouse("OnMouseUp", -95)
        Assert.Equal(left - 100, dtFolder_Form_Left)
        Assert.Equal(left - 100 + 12, Tab(1).Left)
    End Sub

    <Fact>
    Public Sub Sort_By_Size_Marks_The_Menu()
        Dim filer = Start()
        ' Menu item 9 sorts by size; the files are 1, 2 and 3 bytes, so the first file entry must
        ' hold 3 and the last 1, the -1 turning entry numbers into indexes.
        Run(AddressOf filer.Friend_Filer_Sort_Button.PerformClick, Function() dtFolder_Form_Button_Check = "Size U", Pick(9))
        Assert.Equal(3L, dtFolder_Data_Dmy(dtFolder_File_Start_Entry - 1).Size)
        Assert.Equal(1L, dtFolder_Data_Dmy(dtFolder_File_Ended_Entry - 1).Size)
        Dim mark As String = Nothing
        ' Reopens the menu to read item 9's text, which should now start with a mark, then picks
        ' item 1; the wait also needs the tabs to be back.
        Run(AddressOf filer.Friend_Filer_Sort_Button.PerformClick, Function() mark IsNot Nothing AndAlso TabsOpen(),
            Sub(m)
                If TypeOf m Is Friend_Left_Menu_Form Then
                    mark = CType(m, Friend_Left_Menu_Form).Friend_Menu_Button_009.Text
                    Pick(1)(m)
                End If
            End Sub)
        Assert.StartsWith("*サイズ", mark)
        ' Item 2 sorts by name, and the check expects f1.txt first.
        Run(AddressOf filer.Friend_Filer_Sort_Button.PerformClick, Function() dtFolder_Form_Button_Check = "Name D", Pick(2))
        Assert.EndsWith("f1.txt", dtFolder_Data_Dmy(dtFolder_File_Start_Entry - 1).Path)
    End Sub

    <Fact>
    Public Sub Sort_By_Access_Date_Compares_Dates()
        ' Write times and access times are set in opposite orders, so a sort on access date and
        ' one on write date in the same direction give reverse results; f3 ends with the oldest
        ' write and newest access.
        Dim dates = {#6/1/2025#, #5/20/2026#, #6/9/2026#}
        For i = 1 To 3
            File.SetLastWriteTime(Path.Combine(Folder, "f" & i & ".txt"), dates(3 - i))
            File.SetLastAccessTime(Path.Combine(Folder, "f" & i & ".txt"), dates(i - 1))
        Next
        Dim filer = Start()
        Run(AddressOf filer.Friend_Filer_Sort_Button.PerformClick, Function() dtFolder_Form_Button_Check = "Update U", Pick(5))
        Assert.Equal({"f3.txt", "f2.txt", "f1.txt"}, Enumerable.Range(dtFolder_File_Start_Entry - 1, 3).Select(Function(i) dtFolder_Data_Dmy(i).File_Name))
    End Sub

    <Fact>
    Public Sub Drive_Menu_Opens_The_Backup_Folder()
        Dim filer = Start()
        ' Item 4 of the drive menu should move the filer to the program's backup folder.
        Run(AddressOf filer.Friend_Filer_Menu_Button.PerformClick, Function() dtFolder_Call_Path.EndsWith("BackUp"), Pick(4))
        Assert.Equal(dcProgram_BackUp_File_Dir, dtFolder_Call_Path)
    End Sub

    <Fact>
    Public Sub Drive_Menu_Names_The_Desktop_It_Cannot_Open()
        Dim desk = Path.Combine(Home, "Desktop")
        ' The desktop path points to a folder that is never made, so opening it fails and the
        ' message must name it.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desk)
        Dim filer = Start()
        Run(AddressOf filer.Friend_Filer_Menu_Button.PerformClick, Function() dtPath_Form_Return = "Access", Pick(2))
        Assert.Contains("起動フォルダ ：  " & desk & vbCrLf, dsMsgDialog_Msg)
    End Sub

    <Fact>
    Public Sub Open_Folder_In_Place_And_Data_File_With_Its_Mapped_Program()
        ' Finds the PATH folder that holds control.exe, so the mapping below names a program that
        ' writes to the log.
        Dim stubs = Environment.GetEnvironmentVariable("PATH").Split(":"c).First(Function(d) File.Exists(Path.Combine(d, "control.exe")))
        Directory.CreateDirectory(Path.Combine(Home, "Proc"))
        ' The mapping file sets one entry that ties *.doc to that program.
        File.WriteAllText(Path.Combine(Home, "Proc", "Friend_of_Shortcut_Lnk.txt"),
                          "dtExe_Prog_Entry ,1" & vbCrLf & "dtExe_Prog_Kaku  ,*.doc" & vbCrLf & "dtExe_Prog_Path  ," & Path.Combine(stubs, "control.exe") & vbCrLf)
        Dim doc = Path.Combine(Folder, "a.doc")
        File.WriteAllText(doc, "doc")
        Dim filer = Start()
        ' Clicking the doc's tab runs the mapped program on it, and the tabs close afterwards.
        Run(AddressOf Btn(Tab(Slot(doc)), "Friend_Index_Button").PerformClick, Function() Logged("control.exe " & doc) AndAlso Not TabsOpen())
        Assert.True(Logged("control.exe " & doc))
        filer.Friend_Filer_Index_Open_Button.PerformClick()
        ' Clicking the subfolder's tab moves the filer into it, so history ends with the doc, then
        ' the subfolder.
        Run(AddressOf Btn(Tab(1), "Friend_Index_Button").PerformClick, Function() dtFolder_Call_Path = Sub_Folder)
        Assert.Equal(Sub_Folder, dtFolder_Call_Path)
        Assert.Equal(doc, dtHistory_Data(dtHistory_Use_Entry - 2).Path)
        Assert.Equal(Sub_Folder, dtHistory_Data(dtHistory_Use_Entry - 1).Path)
    End Sub

    <Fact>
    Public Sub Checked_Entries_Register_In_Friend_Of_Shortcut()
        Dim filer = Start()
        ' The image buttons check tabs 1 and 2, the subfolder and the first file.
        Btn(Tab(1), "Friend_Index_Image_Button").PerformClick()
        Btn(Tab(2), "Friend_Index_Image_Button").PerformClick()
        Dim file2 = dtIndex(1).Path
        Dim watcher = Path.Combine(Home, "Watcher")
        ' Item 2 of the left menu writes one Add_Index file, with a "P" line for the folder and an
        ' "F" line for the file.
        Run(AddressOf filer.Friend_Main_Public_Sub_Left_Button_Proc_Sub, Function() Directory.GetFiles(watcher, "*.Add_Index").Any() AndAlso TabsOpen(), Pick(2))
        Dim lines = File.ReadAllLines(Directory.GetFiles(watcher, "*.Add_Index").Single())
        Assert.Equal({"dsIndex_Add_P," & Sub_Folder, "dsIndex_Add_F," & file2}, lines)
        ' Registering clears the check mark on the file.
        Assert.Equal(" "c, dtFolder_Data_Dmy(1).Check)
    End Sub

    <Fact>
    Public Sub Trial_Menu_Refuses_Alt_Keys_Past_Its_Three_Items()
        Dim filer = Start()
        Btn(Tab(2), "Friend_Index_Image_Button").PerformClick()
        Dim file2 = dtIndex(1).Path
        Dim closed = False
        Run(AddressOf filer.Friend_Main_Public_Sub_Left_Button_Proc_Sub, Function() closed,
            Sub(m)
                If TypeOf m Is Friend_Left_Menu_Form Then
                    ' The trial menu has three items, so Alt+4 is refused and the menu closes; the
                    ' test stops once it is disposed.
                    Key(m, Keys.Alt Or Keys.D4)
                    closed = m.IsDisposed
                End If
            End Sub)
        Assert.Equal(3, dtLeft_Form_Req_Menu_Entry)
        Assert.Equal(0, dtLeft_Form_Select)
        ' After two seconds the file still exists, so no item's action ran.
        Wait(2)
        Assert.True(File.Exists(file2))
    End Sub

    <Fact>
    Public Sub Right_Click_Delete_Backs_Up_And_Rename_Renames()
        Start()
        Dim file2 = dtIndex(1).Path
        ' Item 2 deletes the file and keeps a copy named with "_Del(" in the dated backup folder.
        RightClick(2, Function() Not File.Exists(file2), Pick(2))
        Assert.False(File.Exists(file2))
        Assert.Single(Directory.GetFiles(dcProgram_BackUp_Dir_Date, Path.GetFileNameWithoutExtension(file2) & "_Del(*"))
        ' The wait lets the refresh run, after which dtIndex(1) holds the former third file.
        Wait(2)
        Dim file3 = dtIndex(1).Path
        Dim renamed = Path.Combine(Folder, "renamed.txt")
        RightClick(2, Function() File.Exists(renamed),
            Sub(m)
                ' Item 4 opens the rename form, which gets the new name and confirms.
                Pick(4)(m)
                If TypeOf m Is Friend_Menu_ReName_Form Then
                    CType(m, Friend_Menu_ReName_Form).Friend_Menu_ReName_TextBox.Text = "renamed.txt"
                    CType(m, Friend_Menu_ReName_Form).Friend_Menu_ReName_Button.PerformClick()
                End If
            End Sub)
        Assert.False(File.Exists(file3))
        Assert.True(File.Exists(renamed))
    End Sub

    <Fact>
    Public Sub Copy_Keeps_The_Original_And_Cut_Moves_It()
        Start()
        Dim file2 = dtIndex(1).Path
        Dim file3 = dtIndex(2).Path
        ' Item 3 copies the file, setting one pending entry; item 8 on tab 1 pastes into the
        ' subfolder and returns the mode to "N".
        RightClick(Slot(file2), Function() drCooperation_Entry = 1, Pick(3))
        RightClick(1, Function() drCooperation_Mode = "N"c, Pick(8))
        Wait(2)
        Assert.True(File.Exists(file2))
        Assert.True(File.Exists(Path.Combine(Sub_Folder, Path.GetFileName(file2))))
        ' Item 5 cuts instead, so the file is gone from the folder after the paste.
        RightClick(Slot(file3), Function() drCooperation_Entry = 1, Pick(5))
        RightClick(1, Function() drCooperation_Mode = "N"c, Pick(8))
        Assert.False(File.Exists(file3))
        Assert.True(File.Exists(Path.Combine(Sub_Folder, Path.GetFileName(file3))))
    End Sub

    <Fact>
    Public Sub Rename_Refuses_A_Name_With_A_Path_Separator()
        Start()
        Dim file2 = dtIndex(1).Path
        Dim msg As Friend_Short_Msg_Form = F.Friend_Short_Msg_Form
        ' The wait ends when the short message shows the refusal text, and neither the file nor
        ' the target changes.
        RightClick(2, Function() msg.Friend_Msg_Button.Text.Contains("不正"),
            Sub(m)
                Pick(4)(m)
                If TypeOf m Is Friend_Menu_ReName_Form Then
                    CType(m, Friend_Menu_ReName_Form).Friend_Menu_ReName_TextBox.Text = "sub\renamed.txt"
                    CType(m, Friend_Menu_ReName_Form).Friend_Menu_ReName_Button.PerformClick()
                End If
            End Sub)
        Assert.True(File.Exists(file2))
        Assert.False(File.Exists(Path.Combine(Sub_Folder, "renamed.txt")))
    End Sub

    <Fact>
    Public Sub Path_Bar_Explorer_Up_And_Drop()
        Start()
        Dim bar As Friend_Folder_Form = F.Friend_Folder_Form
        ' The folder button hands the shown folder to the explorer program and closes the tabs.
        Run(AddressOf bar.Friend_Folder_Button.PerformClick, Function() Logged("EXPLORER.EXE " & Folder) AndAlso Not TabsOpen())
        Assert.True(Logged("EXPLORER.EXE " & Folder))
        ' The image button moves up one level, from Folder to Home.
        Run(AddressOf bar.Friend_Folder_Image_Button.PerformClick, Function() dtFolder_Call_Path = Home)
        Assert.Equal(Home, dtFolder_Call_Path)
        ' Fetched again because the form shown after moving can be a new instance.
        bar = F.Friend_Folder_Form
        Dim dropped = Path.Combine(Folder, "f1.txt")
        Dim drop = New DragEventArgs(New DataObject(DataFormats.FileDrop, {dropped}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' The drop handler is private, so it is called through reflection with a drag event
        ' holding one file, and the filer opens on that file alone.
        Run(Sub() bar.GetType().GetMethod("Friend_Folder_Button_DragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, {bar, drop}),
            Function() dtFolder_Call_Path = dropped AndAlso TabsOpen())
        Assert.Equal(1, dtFolder_Data_Ended_Entry)
        Assert.Equal("f1.txt", dtFolder_Call_File_Name)
    End Sub

    <Fact>
    Public Sub Index_Mode_Keys_Select_And_Open()
        Dim filer = Start()
        Key(filer, Keys.Alt Or Keys.I)
        Assert.Equal("Start", dtFolder_Form_Filer_Mode)
        Key(filer, Keys.Alt Or Keys.Down)
        Assert.Equal(2, dtFolder_Form_Filer_Index_Entry)
        Dim file2 = dtIndex(1).Path
        Run(Sub() Key(filer, Keys.Alt Or Keys.Enter), Function() Logged("EXPLORER.EXE " & file2) AndAlso Not TabsOpen())
        Assert.Equal("Close", dtFolder_Form_Filer_Mode)
        Key(filer, Keys.Alt Or Keys.K)
        Assert.True(TabsOpen())
    End Sub

    <Fact>
    Public Sub Index_Mode_Messages_Show_On_The_Screen()
        Dim filer = Start()
        Dim msg As Friend_Short_Msg_Form = F.Friend_Short_Msg_Form
        ' The message must lie fully within the screen width.
        Run(Sub() Key(filer, Keys.Alt Or Keys.I), Function() msg.Friend_Msg_Button.Text.Contains("先頭インデックス"))
        Assert.InRange(msg.Left, 0, dcWindows_Max_Width - msg.Width)
    End Sub

    <Fact>
    Public Sub Key_Help_And_Log_Buttons()
        Dim filer = Start()
        filer.Friend_Filer_Menu_Help_Button.PerformClick()
        Dim help As Friend_Filer_Key_Help_Form = F.Friend_Filer_Key_Help_Form
        Assert.True(help.Visible)
        Assert.Contains("[Alt＋I", help.TextBox1.Text)
        ' The help form's button starts the help program, seen in the log.
        Run(AddressOf help.Friend_Help_Activ_Button.PerformClick, Function() Logged("Friend_of_Filer_Help.exe"))
        Assert.True(Logged("Friend_of_Filer_Help.exe"))
        ' The memory button writes a Temp file reporting entries 1 to 4.
        filer.Friend_Filer_Mem_Open_Button.PerformClick()
        Assert.Contains("Start  1  Ended  4", File.ReadAllText(Directory.GetFiles(Path.Combine(Home, "Temp"), "Folder_*.txt").Single()))
    End Sub

    <Fact>
    Public Sub Quit_Writes_History_And_Ended()
        Dim filer = Start()
        ' Opening the first file closes the tabs, so quitting writes an Ended file naming the
        ' folder and a history file naming that file.
        Run(AddressOf Btn(Tab(2), "Friend_Index_Button").PerformClick, Function() Not TabsOpen())
        filer.Friend_Filer_Menu_Term_Button.PerformClick()
        Assert.Contains(Folder, File.ReadAllText(Directory.GetFiles(Path.Combine(Home, "Watcher"), "*.Ended").Single()))
        Assert.Contains(dtIndex(1).Path, File.ReadAllText(Directory.GetFiles(Path.Combine(Home, "History"), "*.history").Single()))
    End Sub

    <Fact>
    Public Sub Tray_Quit_Writes_Ended_Too()
        Dim filer = Start()
        Dim watcher = Path.Combine(Home, "Watcher")
        ' The tray icon handler is private, so reflection calls it; it closes the tabs and hides
        ' the filer while writing an Ended file.
        Run(Sub() filer.GetType().GetMethod("Friend_Main_NotifyIcon_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(filer, {filer, EventArgs.Empty}),
            Function() Directory.GetFiles(watcher, "*.Ended").Any())
        Assert.False(TabsOpen())
        Assert.False(filer.Visible)
    End Sub

    <Fact>
    Public Sub Mapped_Program_Gets_A_Path_With_Spaces_As_One_Argument()
        Dim prog = Path.Combine(Home, "viewer.exe")
        ' The script logs "viewer", its argument count and its first argument, so "viewer
        ' 1:<path>" proves the spaced path arrived whole.
        File.WriteAllText(prog, "#!/bin/sh" & vbLf & "printf '%s\n' ""viewer $#:$1"" >> """ & StubsLog & """" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & prog).WaitForExit()
        Directory.CreateDirectory(Path.Combine(Home, "Proc"))
        File.WriteAllText(Path.Combine(Home, "Proc", "Friend_of_Shortcut_Lnk.txt"),
                          "dtExe_Prog_Entry ,1" & vbCrLf & "dtExe_Prog_Kaku  ,*.doc" & vbCrLf & "dtExe_Prog_Path  ," & prog & vbCrLf)
        Dim docs = Path.Combine(Home, "docs")
        Directory.CreateDirectory(docs)
        Dim doc = Path.Combine(docs, "a b.doc")
        File.WriteAllText(doc, "doc")
        Start(docs)
        Run(AddressOf Btn(Tab(Slot(doc)), "Friend_Index_Button").PerformClick, Function() Logged("viewer ") AndAlso Not TabsOpen())
        ' The doc is the only entry in its folder, so it sits on tab 1.
        Assert.Equal(1, Slot(doc))
        Assert.True(Logged("viewer 1:" & doc))
    End Sub
End Class
