Imports System.IO
Imports Friend_of_Shortcut

''' <summary>
''' The index panel, launching entries, pages, index kinds and the main submenu, each run
''' from the program's start as a trial user. A Timer drives the forms one step a tick.
''' </summary>
Public Class MenuTests
    ''' <summary>
    ''' Lives in the process's HOME folder, not the per-test Home that NewHome deletes. The launch
    ''' test looks in it for the unmapped file's EXPLORER.EXE line. The submenu test deletes it
    ''' first, so the control.exe line it waits for can only come from that run.
    ''' </summary>
    Private Shared ReadOnly StubLog As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "stubs.log")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from NewHome's fresh home
    ''' folder and re-initialised module state, with no index or history left by another test.
    ''' </summary>
    Public Sub New()
        NewHome()
    End Sub

    ''' <summary>Makes files in the home folder and saves them as the master, the way the program saves it at quit.</summary>
    Private Shared Function Register(names As IEnumerable(Of String), Optional anchorFirst As String = "N") As String()
        Dim paths = names.Select(Function(n) Path.Combine(Home, n)).ToArray()
        For Each p In paths
            ' A name with no extension becomes a folder and any other name a one-line file, so
            ' {"c2_folder", "c2_file.abc"} gives one of each; a space, as in "c3 memo.c3t", still
            ' leaves an extension.
            If Path.GetExtension(p) = "" Then Directory.CreateDirectory(p) Else File.WriteAllText(p, "x")
        Next
        For i = 0 To paths.Length - 1
            ' Each entry starts again from dtIndex_Init and gets its path before the two make
            ' routines run and the parameter is copied into master slot i.
            Friend_Module_Table.dtIndex_Param = Friend_Module_Table.dtIndex_Init
            Friend_Module_Table.dtIndex_Param.Path = paths(i)
            Friend_Module_Drop.Friend_Module_New_Index_Make()
            Friend_Module_Drop.Friend_Module_New_Index_Button_Make()
            Friend_Module_Table.dtIndex_Mast(i) = Friend_Module_Table.dtIndex_Param
            ' Entry numbers are one-based and set after the copy: slot 0 gets 1, so three names
            ' give entries 1, 2 and 3.
            Friend_Module_Table.dtIndex_Mast(i).Entry = CShort(i + 1)
        Next
        ' Only the first entry gets an anchor value: "N" by default, while the drop test passes
        ' "A".
        Friend_Module_Table.dtIndex_Mast(0).Anchor = anchorFirst
        Friend_Module_Table.dtIndex_Mast_Last_Entry = CShort(paths.Length)
        ' The mode must be "Mast" before the copy and save so both act on the master index, whose
        ' entries the tests then find in the index panel once Run starts the program.
        Friend_Module_Table.dcProgram_Index_Proc_Mode = "Mast"
        Friend_Module_Param_Access.Friend_Module_Master_Param_Copy()
        Friend_Module_Param_Access.Friend_Module_Master_Param_Save()
        Return paths
    End Function

    ''' <summary>
    ''' Nothing until the menu form is visible, which is why steps reach its buttons through ?. and
    ''' let Click retry on a later tick.
    ''' </summary>
    Private Shared Function Menu() As Friend_Menu_Form
        Return Shown(Of Friend_Menu_Form)()
    End Function

    ''' <summary>Picks entry n of the main form's pop-up menu (Friend_Left_Menu_Form) once it shows.</summary>
    Private Shared Function Pick(n As Integer) As Func(Of Boolean)
        ' While the pop-up menu is not shown the lookup gives Nothing, so Click returns False and
        ' the pick is tried again next tick.
        Return Click(Function()
                         Dim l = Shown(Of Friend_Left_Menu_Form)()
                         ' Buttons are found by name with a three-digit number, searching nested
                         ' controls: Pick(3) looks for Friend_Menu_Button_003.
                         Return If(l Is Nothing, Nothing, CType(l.Controls.Find("Friend_Menu_Button_" & n.ToString("000"), True)(0), Button))
                     End Function)
    End Function

    Private Shared ReadOnly OpenIndex As Func(Of Boolean) = Click(Function() Menu()?.Friend_Menu_Index_Botton)

    <Fact>
    Public Sub Index_Panel_Opens_Closes_And_Closes_When_Idle()
        Register({"c2_folder", "c2_file.abc"})
        Dim opened, closed As Boolean
        ' Set before Run, whose registry save carries it into the program's start; the last step
        ' relies on the panel then closing by itself with no further click.
        Friend_Module_Table.dtOption_Select_42 = 3
        ' Step 2 waits for the open mode and the second entry's form, step 3 closes and reopens
        ' with direct clicks, and step 4 waits for the panel to close on its own with the menu at
        ' its closed width.
        Run(OpenIndex,
            Function() Friend_Module_Table.dtMenu_Form_Index_Mode = "Open" AndAlso Shown(Of Friend_Index_002_Form)() IsNot Nothing,
            Function()
                opened = True
                ' PerformClick runs the handler at once inside the tick, so the mode can be read
                ' on the next line, unlike Click, which defers the press.
                Menu().Friend_Menu_Index_Botton.PerformClick()
                ' Overwritten on every attempt: if the reopen fails, the step returns False and
                ' the whole close-and-reopen runs again next tick.
                closed = Friend_Module_Table.dtMenu_Form_Index_Mode = "Term" AndAlso Shown(Of Friend_Index_001_Form)() Is Nothing
                Menu().Friend_Menu_Index_Botton.PerformClick()
                Return Friend_Module_Table.dtMenu_Form_Index_Mode = "Open"
            End Function,
            Function() Friend_Module_Table.dtMenu_Form_Index_Mode = "Term" AndAlso Menu().Width = Friend_Module_Table.dtMenu_Form_Width_Close,
            Quit)
        ' opened shows step 3 ran at least once; closed holds the result of its last run.
        Assert.True(opened)
        Assert.True(closed)
    End Sub

    <Fact>
    Public Sub Launch_Folder_Mapped_And_Unmapped_Files_Writes_History()
        Dim log = Path.Combine(Home, "started.log")
        ' Shell scripts under .exe names append their own name and arguments to the log; chmod
        ' makes them runnable, and Friend_of_Filer.exe sits beside the program path NewHome sets
        ' as args(0).
        For Each prog In {"Friend_of_Filer.exe", "viewer.exe"}
            File.WriteAllText(Path.Combine(Home, prog), "#!/bin/sh" & vbLf & "echo """ & prog & " $*"" >> """ & log & """" & vbLf)
            Diagnostics.Process.Start("chmod", "+x " & Path.Combine(Home, prog)).WaitForExit()
        Next
        ' A folder, a file with the mapped extension .c3t and one with the unmapped .c3x, one for
        ' each launch path checked below.
        Dim paths = Register({"c3_folder", "c3_memo.c3t", "c3_photo.c3x"})
        ' Written before Run in the "name ,value" lines of the icon file, mapping *.c3t to
        ' viewer.exe as entry 1.
        File.WriteAllText(Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Icon_File_Name,
                          "dtExe_Prog_Entry ,1" & vbCrLf & "dtExe_Prog_Kaku  ,*.c3t" & vbCrLf & "dtExe_Prog_Path  ," & Path.Combine(Home, "viewer.exe") & vbCrLf)
        Dim history As String() = Nothing
        Dim entry = Function(f As Form) CType(f.Controls.Find("Friend_Index_Button", True)(0), Button)
        Friend_Module_Table.dtOption_Select_29 = 0
        ' Entries are clicked 1, 2, 3 in order, which fixes the expected order of the history.
        Run(OpenIndex,
            Click(Function() entry(Shown(Of Friend_Index_001_Form)())),
            Click(Function() entry(Shown(Of Friend_Index_002_Form)())),
            Click(Function() entry(Shown(Of Friend_Index_003_Form)())),
            Function()
                ' Captured on every try; the copy kept is from the tick where the use count
                ' reached 3.
                history = Enumerable.Range(0, 3).Select(Function(i) Friend_Module_Table.dtHistory_Data(i).Path).ToArray()
                Return Friend_Module_Table.dtHistory_Use_Entry = 3
            End Function,
            Quit)

        Dim started = File.ReadAllText(log)
        ' The folder goes to Friend_of_Filer.exe with "1 REG", and its path is left in
        ' dtOption_Folder_01.
        Assert.Contains("Friend_of_Filer.exe 1 REG", started)
        Assert.Contains("viewer.exe " & paths(1), started)
        Assert.Equal(paths(0), Friend_Module_Table.dtOption_Folder_01)
        Assert.Contains("EXPLORER.EXE " & paths(2), File.ReadAllText(StubLog))
        ' History slot 0 holds the first click, so the array equals paths in register order.
        Assert.Equal(paths, history)
    End Sub

    ''' <summary>A data file whose path holds a space reaches its mapped program as one argument.</summary>
    <Fact>
    Public Sub Mapped_Program_Gets_Path_With_Space_As_One_Argument()
        Dim log = Path.Combine(Home, "started.log")
        ' The script logs only its first argument in brackets, so a path split at the space would
        ' show as "[home/c3]" instead of "[home/c3 memo.c3t]".
        File.WriteAllText(Path.Combine(Home, "viewer.exe"), "#!/bin/sh" & vbLf & "echo ""[$1]"" >> """ & log & """" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(Home, "viewer.exe")).WaitForExit()
        Dim paths = Register({"c3_folder", "c3 memo.c3t"})
        File.WriteAllText(Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Icon_File_Name,
                          "dtExe_Prog_Entry ,1" & vbCrLf & "dtExe_Prog_Kaku  ,*.c3t" & vbCrLf & "dtExe_Prog_Path  ," & Path.Combine(Home, "viewer.exe") & vbCrLf)
        Run(OpenIndex,
            Click(Function() Shown(Of Friend_Index_002_Form)()?.Friend_Index_Button),
            Function() File.Exists(log),
            Quit)
        Assert.Equal("[" & paths(1) & "]", File.ReadAllText(log).Trim())
    End Sub

    <Fact>
    Public Sub Page_Moves_Refused_In_Trial()
        ' 45 file entries; the test expects them to give two pages.
        Register(Enumerable.Range(1, 45).Select(Function(i) "c4_" & i & ".abc"))
        Dim pages As Integer
        Run(OpenIndex,
            Function()
                pages = Friend_Module_Table.dtMenu_Page_Last_Entry
                Menu().Friend_Menu_DOWN_Botton.PerformClick()
                Return True
            End Function,
            Function() Friend_Module_Table.dtShort_Msg.Contains("試用期間中の制限") AndAlso Friend_Module_Table.dtMenu_Page_Proc_Entry = 1,
            Quit)
        Assert.Equal(2, pages)
    End Sub

    <Fact>
    Public Sub Index_Kind_Switches_Shortcut_History_Windows()
        Dim paths = Register({"c5_file.abc"})
        ' A one-entry history pointing at Home, written to the history file before Run, so the
        ' History kind should list Home first.
        Friend_Module_Table.dtHistory_Use_Entry = 1
        Friend_Module_Table.dtHistory_Data(0).Access_Date = Now
        Friend_Module_Table.dtHistory_Data(0).Type = "F"
        Friend_Module_Table.dtHistory_Data(0).Path = Home
        Friend_Module_Access_History.Friend_Module_History_File_Output()
        ' what the option form does when Windows folders are ticked
        Friend_Module_Table.dtOption_Windows_Documents = "Y"
        Friend_Module_Table.dtOption_Select_24 = 1
        Friend_Module_Table.dtOption_Select_34 = 1
        Friend_Module_Windows_Index.Friend_Module_Windows_File_List_Make()
        Friend_Module_Windows_Index.Friend_Module_Master_Windows_File_Index_Check()
        ' True once the mode matches, the first entry form shows and the first index entry has
        ' path p.
        Dim kind = Function(mode As String, p As String) Friend_Module_Table.dcProgram_Index_Proc_Mode = mode AndAlso
                       Shown(Of Friend_Index_001_Form)() IsNot Nothing AndAlso Friend_Module_Table.dtIndex(0).Path = p
        Dim modeButton = Click(Function() Menu()?.Friend_Menu_Mode_Button)
        ' Each kind change is the mode button then a pop-up pick: 3 gives History (Home first), 4
        ' gives Windows (the Documents folder first) and 2 returns to Mast.
        Run(OpenIndex, Function() kind("Mast", paths(0)),
            modeButton, Pick(3), Function() kind("History", Home),
            modeButton, Pick(4), Function() kind("Windows", Environment.GetFolderPath(Environment.SpecialFolder.Personal)),
            modeButton, Pick(2), Function() kind("Mast", paths(0)),
            Quit)
    End Sub

    ''' <summary>デスクトップ and ドキュメント関連 ticked in the function options give the Windows index those folders that have a path here.</summary>
    <Fact>
    Public Sub Windows_Folders_Ticked_In_Options_Fill_Windows_Index()
        Register({"c5_file.abc"})
        Dim listed As String() = Nothing
        ' Entry 2 of the option pop-up opens the option form; the next step returns False until it
        ' shows.
        Run(Click(Function() Menu()?.Eriend_Menu_Option_Button), Pick(2),
            Function()
                Dim o = Shown(Of Friend_Option_Form)()
                If o Is Nothing Then Return False
                ' Ticks the boxes on the form itself, where the kind test set module fields
                ' directly.
                o.Friend_Index_Windows_File_CheckBox.Checked = True
                o.Friend_Windows_CheckBox_Desktop.Checked = True
                o.Friend_Windows_CheckBox_Documents.Checked = True
                o.Friend_Menu_Option_Close_Button.PerformClick()
                Return True
            End Function,
            Click(Function() Menu()?.Friend_Menu_Mode_Button), Pick(4),
            Function()
                If Friend_Module_Table.dcProgram_Index_Proc_Mode <> "Windows" OrElse Shown(Of Friend_Index_001_Form)() Is Nothing Then Return False
                ' Only the first dtIndex_Windows_Last_Entry slots belong to the Windows list.
                listed = Friend_Module_Table.dtIndex.Take(Friend_Module_Table.dtIndex_Windows_Last_Entry).Select(Function(i) i.Path).ToArray()
                Return True
            End Function,
            Quit)
        Assert.Contains(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), listed)
        Assert.Contains(Environment.GetFolderPath(Environment.SpecialFolder.Personal), listed)
        Assert.DoesNotContain("", listed)
    End Sub

    <Fact>
    Public Sub Main_Submenu_Control_Panel_Quit_Mode_Drop_Mode_User_Info_And_Quit()
        Register({"c6_file.abc"})
        If File.Exists(StubLog) Then File.Delete(StubLog)
        Dim menuButton = Click(Function() Menu()?.Friend_Menu_Button)
        Dim info As String = Nothing
        ' Pick 3 is expected to start the control panel, seen as a control.exe line in StubLog.
        Run(menuButton, Pick(3), Function() File.Exists(StubLog) AndAlso File.ReadAllText(StubLog).Contains("control.exe"),
            menuButton, Pick(4),
            Function()
                Dim q = Shown(Of Friend_Quit_Form)()
                If q Is Nothing OrElse Friend_Module_Table.dfMenu_Form_Quit_Mode <> "QUIT" Then Return False
                ' Form.OnClick is protected, so Raise calls it by reflection as a click on the
                ' form would; the quit mode should then be empty.
                Raise(q, "OnClick", EventArgs.Empty)
                Return Friend_Module_Table.dfMenu_Form_Quit_Mode = ""
            End Function,
            menuButton, Pick(5),
            Function()
                Dim d = Shown(Of Friend_Mente_Drop_Form)()
                ' Closing the drop form is expected to bring the no-information message the next
                ' step waits for.
                If d IsNot Nothing Then d.Close()
                Return d IsNot Nothing
            End Function,
            Function() Friend_Module_Table.dtShort_Msg = "*W インデックスに登録する情報がありません。",
            menuButton, Pick(6),
            Function()
                info = Friend_Module_Table.dsMsgDialog_Msg
                Dim ok = Shown(Of Friend_Messge_OK_Form)()
                If ok IsNot Nothing Then ok.Folder_Friend_Msg_OK_Button.PerformClick()
                Return ok IsNot Nothing
            End Function,
            menuButton, Pick(2))
        Assert.Contains("試用期間中", info)
        Assert.Equal("TERM", Friend_Module_Table.dtMain_Form_Return)
    End Sub

    ''' <summary>A drop onto an anchored index button replaces the entry and keeps its anchor.</summary>
    <Fact>
    Public Sub Drop_Onto_Anchored_Index_Button_Keeps_Anchor()
        ' Entry 1 is anchored "A"; paths(1), entry 2, is the file dropped onto it.
        Dim paths = Register({"d1_file.abc", "d1_new.abc"}, "A")
        Dim before As String = Nothing, after As String = Nothing
        Run(OpenIndex,
            Function()
                Dim f = Shown(Of Friend_Index_001_Form)()
                If f Is Nothing Then Return False
                before = Friend_Module_Table.dtIndex(0).Anchor
                Dim b = f.Controls.Find("Friend_Index_Button", True)(0)
                ' OnDragDrop is protected, so Raise calls it with a file-drop payload of paths(1),
                ' key state and point 0, copy allowed and chosen.
                Raise(b, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {paths(1)}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                Return True
            End Function,
            Function()
                after = Friend_Module_Table.dtIndex(0).Anchor
                ' Waits until the drop has replaced entry 1's path, reading the anchor on each
                ' try.
                Return Friend_Module_Table.dtIndex(0).Path = paths(1)
            End Function,
            Quit)
        Assert.Equal("A", before)
        Assert.Equal("A", after)
    End Sub
End Class
