Imports Microsoft.Win32
Imports Friend_of_Shortcut_setup

' All tests share the test run's HKCU (Mono keeps it in $HOME/.mono/registry), so they run one
' after another in this class and each starts from a registry without the product's keys.
Public Class SetupTests
    Private ReadOnly HKCU As RegistryKey = Registry.CurrentUser
    ''' <summary>
    ''' The folder the setup exe is taken to live in. xUnit builds a new class instance for each
    ''' test, so the constructor wipes and recreates this folder before every test.
    ''' </summary>
    Private Shared ReadOnly Home As String = IO.Path.Combine(IO.Path.GetTempPath(), "Setup.Tests")

    Public Sub New()
        If IO.Directory.Exists(Home) Then IO.Directory.Delete(Home, True)
        IO.Directory.CreateDirectory(Home)
        ' Passing False makes each delete a no-op when the key is absent, so a clean registry does
        ' not throw. The whole per-user Software\Classes tree goes too, along with any shell
        ' entries an earlier test wrote.
        HKCU.DeleteSubKeyTree(dcProgram_Reg_Key, False)
        HKCU.DeleteSubKeyTree("Software\Classes", False)
    End Sub

    ' Starts setup as the program does. Inside the test host the first command-line argument is
    ' testhost.net48.exe in the SDK's own folder, which Load would take as home; Load keeps only the
    ' argument it counts as number 1, so counting that one as already seen makes a scratch folder
    ' the exe's folder instead.
    Private Shared Function StartSetup() As Friend_Setup_Main_Form
        dcCommand_Entry = 1
        dcCommand_Cmmand_001 = IO.Path.Combine(Home, "Friend_of_Shortcut_setup.exe")
        Dim f As New Friend_Setup_Main_Form()
        f.Show()
        ' Pumping messages once lets the form's Load run, which creates the work folders and reads
        ' the registry state the tests then check.
        Application.DoEvents()
        Return f
    End Function

    ' Clicks, then runs the message loop until done, answering OK to each message dialog shown.
    Private Shared Sub Run(click As Action, done As Func(Of Boolean), Optional seconds As Integer = 15)
        ' A Windows Forms timer ticks on the UI thread whenever messages are pumped, including
        ' inside a modal dialog's own loop. It can therefore answer dialogs even while click() is
        ' blocked.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' ToList copies the list first, because pressing OK closes the form
                               ' and would change OpenForms during enumeration.
                               For Each m In Application.OpenForms.OfType(Of Friend_Messge_OK_Form)().ToList()
                                   m.Folder_Friend_Msg_OK_Button.PerformClick()
                               Next
                           End Sub
        ' Started before the click, because the click may open a modal dialog and not return until
        ' that dialog is answered.
        t.Start()
        click()
        Dim limit = Now.AddSeconds(seconds)
        ' Ends when done reports true or the deadline passes. A timeout is not an error here, so
        ' the caller's asserts decide the result; passing Function() False just pumps for the
        ' whole time.
        Do Until done() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        ' Disposing stops the timer so it cannot press buttons during later tests.
        t.Dispose()
    End Sub

    Private Shared Sub InstallTrial()
        Dim s As New Friend_SetUp_Form()
        s.Show()
        ' Setup closes itself after the trial install, so disposal marks the end.
        Run(AddressOf s.Setup_試用_Button.PerformClick, Function() s.IsDisposed)
    End Sub

    Private Function Value(key As String, name As String) As Object
        Using k = HKCU.OpenSubKey(key)
            ' Nothing comes back both when the key is missing and when the value is missing.
            Return If(k Is Nothing, Nothing, k.GetValue(name))
        End Using
    End Function

    Private Shared Function Work() As String()
        Return {dcProgram_Proc_File_Dir, dcProgram_Image_File_Dir, dcProgram_Temp_File_Dir, dcProgram_BackUp_File_Dir, dcProgram_Watcher_File_Dir, dcProgram_History_File_Dir}
    End Function

    <Fact>
    Public Sub Start_Makes_Work_Folders_And_Reads_Registry_State()
        Dim f = StartSetup()
        Assert.All(Work(), Sub(d) Assert.True(IO.Directory.Exists(d), d))
        Assert.Equal("SETUP", dcProgram_key_Status)
        ' A registry without the product's keys reads as status SETUP and mode NOTHING.
        Assert.Equal("NOTHING", dcProgram_Reg_Mode)
        f.Close()
    End Sub

    <Fact>
    Public Sub Trial_Writes_Version_And_Options_With_Trial_Flags_And_Clears_Proc()
        Dim f = StartSetup()
        ' A leftover file in Proc, which the trial install must delete, as checked below.
        IO.File.WriteAllText(dcProgram_Proc_File_Dir & "\old.txt", "x")
        InstallTrial()
        Dim ver = dcProgram_Reg_Key & "\Friend_of_Shortcut\Version_Section"
        Dim opt = dcProgram_Reg_Key & "\Friend_of_Shortcut_0200\Option_Section"
        Assert.Equal("02", Value(ver, "dcProgram_Reg_Version"))
        Assert.Equal("00", Value(ver, "dcProgram_Reg_Revision"))
        Assert.Equal({0, 0, 0, 68}, {Value(opt, "dtOption_Select_00"), Value(opt, "dtOption_Select_16"), Value(opt, "dtOption_Select_59"), Value(opt, "dtOption_Select_07")})
        Assert.Empty(IO.Directory.GetFiles(dcProgram_Proc_File_Dir))
        ' The next start reads it back as a trial install: set up, but no licence.
        Friend_Module_Registry_Initilaize()
        Assert.Equal({"SETUP", "LICENSE"}, {dcProgram_key_Status, dcProgram_Reg_Mode})
        f.Close()
    End Sub

    <Fact>
    Public Sub Wrong_Key_Is_Refused_And_The_Form_Stays_Open()
        Dim f = StartSetup()
        Dim s As New Friend_SetUp_Form()
        s.Show()
        s.Setup_Password_Textbox_000.Text = "1234"
        s.Setup_Password_Textbox_001.Text = "5678"
        s.Setup_Password_Textbox_002.Text = "999999"
        ' The done check never holds, so Run pumps for the full two seconds, long enough for the
        ' refusal message to be shown and answered.
        Run(AddressOf s.Setup_登録_Button.PerformClick, Function() False, 2)
        Assert.Equal("PASSWORD", dcProgram_key_Status)
        Assert.False(s.IsDisposed)
        ' After a refusal, all three key fields are emptied for a new try.
        Assert.Equal("", s.Setup_Password_Textbox_000.Text & s.Setup_Password_Textbox_001.Text & s.Setup_Password_Textbox_002.Text)
        ' A refused key writes nothing under the product's key.
        Assert.Null(HKCU.OpenSubKey(dcProgram_Reg_Key))
        s.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub Cancel_Ends_Without_Writing()
        Dim f = StartSetup()
        Dim s As New Friend_SetUp_Form()
        s.Show()
        Run(AddressOf s.Setup_キャンセル_Button.PerformClick, Function() s.IsDisposed)
        Assert.True(s.IsDisposed)
        Assert.Equal("CANCEL", dcProgram_key_Status)
        Assert.Null(HKCU.OpenSubKey(dcProgram_Reg_Key))
        f.Close()
    End Sub

    <Fact>
    Public Sub Writes_Command_Keys_For_Desktop_And_Ticked_Kinds()
        Dim f = StartSetup()
        Dim m As New Friend_Menu_Shortcut_Form()
        m.Show()
        m.Friend_Shortcut_Directory_CheckBox.Checked = True
        m.Friend_Shortcut_Linkfile_CheckBox.Checked = True
        m.Friend_Menu_Shortcut_Setup_Button.PerformClick()
        ' The expected filer command is the quoted filer path, a quoted %V, then the quoted kind,
        ' e.g. for folders "<home>\Friend_of_Filer.exe" "%V" "Directory".
        Dim q = ControlChars.Quote, filer = q & dcProgram_Home_Dir & "\Friend_of_Filer.exe" & q & " " & q & "%V" & q & " " & q
        Dim cmd = dcProgram_Reg_Key_Sub_Command
        ' The desktop's two entries are written with no box ticked; GetValue with "" reads a key's
        ' default value.
        Assert.Equal(q & dcProgram_Home_Dir & "\Friend_of_Shortcut.exe" & q, Value(dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Command & cmd, ""))
        Assert.Equal(filer & "Desktop" & q, Value(dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Filer_Command & cmd, ""))
        Assert.Equal(filer & "Directory" & q, Value(dcProgram_Reg_Directory & dcProgram_Reg_Key_Filer_Command & cmd, ""))
        Assert.Equal(filer & "lnkfile" & q, Value(dcProgram_Reg_lnkfile & dcProgram_Reg_Key_Filer_Command & cmd, ""))
        ' Kinds left unticked, here drive and exe files, get no command value.
        Assert.Null(Value(dcProgram_Reg_Drive & dcProgram_Reg_Key_Filer_Command & cmd, ""))
        Assert.Null(Value(dcProgram_Reg_exefile & dcProgram_Reg_Key_Filer_Command & cmd, ""))
        ' Opening the form again removes the earlier entries, so Cancel leaves none.
        m = New Friend_Menu_Shortcut_Form()
        m.Show()
        m.Friend_Menu_Shortcut_Cancel_Button.PerformClick()
        Assert.Null(HKCU.OpenSubKey(dcProgram_Reg_Directory & dcProgram_Reg_Key_Filer_Command))
        Assert.Null(HKCU.OpenSubKey(dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Command))
        f.Close()
    End Sub

    <Fact>
    Public Sub Uninstall_Deletes_Work_Folders_With_Subfolders_And_All_Keys()
        Dim f = StartSetup()
        InstallTrial()
        Dim m As New Friend_Menu_Shortcut_Form()
        m.Show()
        m.Friend_Shortcut_Drive_CheckBox.Checked = True
        m.Friend_Shortcut_Directory_CheckBox.Checked = True
        m.Friend_Shortcut_exefile_CheckBox.Checked = True
        m.Friend_Shortcut_Linkfile_CheckBox.Checked = True
        m.Friend_Menu_Shortcut_Setup_Button.PerformClick()
        ' Closing ends this run of setup; the next StartSetup begins a fresh run over the registry
        ' the install left.
        f.Close()
        ' A later start of setup, with the filer's dated backup folder in BackUp.
        f = StartSetup()
        ' A nested folder holding a file, so uninstall must delete BackUp's contents recursively.
        IO.Directory.CreateDirectory(dcProgram_BackUp_File_Dir & "\20261215")
        IO.File.WriteAllText(dcProgram_BackUp_File_Dir & "\20261215\a.txt", "x")
        IO.File.WriteAllText(dcProgram_Proc_File_Dir & "\p.txt", "x")
        Dim u As New Friend_End_Contract_Form()
        u.Show()
        ' OK confirms the uninstall, and the loop waits until that form is disposed.
        Run(AddressOf u.Friend_End_Contract_OK_Button.PerformClick, Function() u.IsDisposed)
        Assert.All(Work(), Sub(d) Assert.False(IO.Directory.Exists(d), d))
        Assert.Null(HKCU.OpenSubKey(dcProgram_Reg_Key))
        ' Every command key written above (the desktop's two and all four ticked kinds) must be
        ' gone.
        For Each k In {dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Command, dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Filer_Command,
                       dcProgram_Reg_Directory & dcProgram_Reg_Key_Filer_Command, dcProgram_Reg_Drive & dcProgram_Reg_Key_Filer_Command,
                       dcProgram_Reg_exefile & dcProgram_Reg_Key_Filer_Command, dcProgram_Reg_lnkfile & dcProgram_Reg_Key_Filer_Command}
            Assert.Null(HKCU.OpenSubKey(k))
        Next
        f.Close()
    End Sub
End Class
