Imports System.IO
Imports Friend_of_Shortcut

Public Class StartTests
    Public Sub New()
        NewHome()
    End Sub

    ''' <summary>
    ''' After a trial setup (version section, option flags 0/0) the start shows the trial notice,
    ''' then the menu bar, with the trial limit (option 110) on; then the program's own quit path.
    ''' </summary>
    <Fact>
    Public Sub Trial_Start_Shows_Notice_Then_Menu_Bar()
        Dim menuShown As Boolean = False, trialLimit As Integer = -1
        Run(Function()
                Dim m = Shown(Of Friend_Menu_Form)()
                If m Is Nothing Then Return False
                menuShown = m.Friend_Menu_Index_Botton.Visible
                trialLimit = Friend_Module_Table.dtOption_Select_110
                Return True
            End Function,
            Quit)

        Assert.Contains("試用", Notice)
        Assert.True(menuShown)
        Assert.Equal(1, trialLimit)
    End Sub

    ''' <summary>With no setup for this user (no version section), the start shows the not-set-up notice and ends.</summary>
    <Fact>
    Public Sub Not_Set_Up_Start_Shows_Notice_Then_Ends()
        Friend_Module_Table.dcProgram_Reg_Key &= "_" & Guid.NewGuid().ToString("N")  ' the start reads a key no setup has written
        Run()
        Assert.Contains("初期設定が未実施です", Notice)
    End Sub

    ''' <summary>A start whose History folder is gone makes it anew and saves an empty history master there.</summary>
    <Fact>
    Public Sub Start_Without_History_Folder_Saves_The_Master()
        Directory.Delete(Friend_Module_Table.dcProgram_History_File_Dir.Replace("\", "/"))
        Friend_Module_Access_History.Friend_Module_History_List_Make()
        Assert.True(File.Exists(Path.Combine(Home, "History", Friend_Module_Table.dcProgram_History_Master_File)))
    End Sub

    ''' <summary>The start-up scan of Watcher takes a filer's .Start report that is newer than a .Msg file.</summary>
    <Fact>
    Public Sub Start_Scan_Takes_Reports_Behind_A_Msg_File()
        Dim dir = Friend_Module_Table.dcProgram_Watcher_File_Dir.Replace("\", "/")
        File.WriteAllText(Path.Combine(dir, "a.Msg"), "x")
        File.SetLastWriteTime(Path.Combine(dir, "a.Msg"), Now.AddMinutes(-1))
        File.WriteAllText(Path.Combine(dir, "Process_1.Start"), "Friend_of_Filer_Proc ,F1" & vbCrLf & "dtProcess_Process_No ,4242" & vbCrLf &
                          "dtProcess_Path       ," & Home & vbCrLf & "dtProcess_Start_Time ," & Now & vbCrLf)
        Friend_Module_Filer_Process.Friend_Module_Process_Initilaize()
        Friend_Module_Watcher_Directory.Friend_Module_Watcher_Directory_Proc()
        Assert.Empty(Directory.GetFiles(dir))
        Assert.Equal("S", CStr(Friend_Module_Table.dtProcess_Proc.First(Function(p) p.Process_No = 4242).Status))
    End Sub

    ''' <summary>Saving the Windows index with an entry deleted (status Z) leaves the others only, for the next copy.</summary>
    <Fact>
    Public Sub Windows_Index_Save_Drops_The_Deleted_Entry()
        For i As Short = 1 To 3
            Friend_Module_Table.dtIndex(i - 1) = Friend_Module_Table.dtIndex_Init
            Friend_Module_Table.dtIndex(i - 1).Name = "w" & i
            Friend_Module_Table.dtIndex(i - 1).Status = If(i = 2, "Z", "A")
        Next
        Friend_Module_Table.dtIndex_Last_Entry = 3
        Friend_Module_Table.dtIndex_Windows_Last_Entry = 3
        Friend_Module_Table.dcProgram_Index_Proc_Mode = "Windows"
        Friend_Module_Index_Access.Friend_Module_Proc_Index_Save()
        Friend_Module_Index_Access.Friend_Module_Proc_Index_Copy()
        Assert.Equal(2, CInt(Friend_Module_Table.dtIndex_Last_Entry))
        Assert.Equal("w3", Friend_Module_Table.dtIndex(1).Name)
    End Sub
End Class
