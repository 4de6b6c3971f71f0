Imports System.IO
Imports Friend_of_Shortcut

''' <summary>
''' Registering by drag and drop and from the filer, the properties view and maintenance,
''' each run from the program's start as a trial user. A Timer drives the forms one step a tick.
''' </summary>
Public Class MenteTests
    Public Sub New()
        NewHome()
    End Sub

    ''' <summary>Makes a 6-byte file and a folder in the home folder, and saves a master of n entries of the folder.</summary>
    Private Shared Function Inputs(Optional n As Short = 0) As String()
        Directory.CreateDirectory(Path.Combine(Home, "m_folder"))
        File.WriteAllText(Path.Combine(Home, "m_memo.txt"), "hello" & vbLf)
        Friend_Module_Table.dtIndex_Param = Friend_Module_Table.dtIndex_Init
        Friend_Module_Table.dtIndex_Param.Path = Path.Combine(Home, "m_folder")
        Friend_Module_Drop.Friend_Module_New_Index_Make()
        For i As Short = 1 To n
            Friend_Module_Table.dtIndex_Mast(i - 1) = Friend_Module_Table.dtIndex_Param
            Friend_Module_Table.dtIndex_Mast(i - 1).Entry = i
        Next
        Friend_Module_Table.dtIndex_Mast_Last_Entry = n
        Friend_Module_Table.dcProgram_Index_Proc_Mode = "Mast"
        Friend_Module_Param_Access.Friend_Module_Master_Param_Copy()
        Friend_Module_Param_Access.Friend_Module_Master_Param_Save()
        Return {Path.Combine(Home, "m_memo.txt"), Path.Combine(Home, "m_folder")}
    End Function

    ''' <summary>A step that presses Alt+A, which opens the drop box, on the shown form of type T.</summary>
    Private Shared Function AltA(Of T As Form)() As Func(Of Boolean)
        Return Function()
                   Dim f = Shown(Of T)()
                   If f Is Nothing Then Return False
                   f.BeginInvoke(Sub() Raise(f, "OnKeyDown", New KeyEventArgs(Keys.A Or Keys.Alt)))
                   Return True
               End Function
    End Function

    ''' <summary>A step that drops the paths on the drop box as the user's drag does.</summary>
    Private Shared Function Drop(paths As String()) As Func(Of Boolean)
        Return Function()
                   Dim d = Shown(Of Friend_Mente_Drop_Form)()
                   If d Is Nothing Then Return False
                   d.Friend_DragDrop_Button_DragDrop(Nothing, New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None))
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Maintenance from the menu, Alt+A opens the drop box, a file and a folder are
    ''' dropped on it and become entries (the file with its size); the submenu's "end
    ''' maintenance, discard all" goes back to the menu, not to maintenance again.
    ''' </summary>
    <Fact>
    Public Sub Drop_In_Maintenance_Then_Discard_End_Returns_To_Menu()
        Dim paths = Inputs()
        Dim entries As Integer, size As String = Nothing, menteAgain = False
        Run(Click(Function() Shown(Of Friend_Menu_Form)()?.Friend_Menu_Mente_Button),
            AltA(Of Folder_Mente_Form)(),
            Drop(paths),
            Function()
                If Shown(Of Folder_Mente_Form)() Is Nothing OrElse Friend_Module_Table.dtMente_Index_Last_Entry = 0 Then Return False
                entries = Friend_Module_Table.dtMente_Index_Last_Entry
                size = Friend_Module_Table.dtIndex(0).Size
                Return True
            End Function,
            Click(Function() Shown(Of Folder_Mente_Form)()?.Mente_Menu_Button),
            Click(Function() Shown(Of Friend_Left_Menu_Form)()?.Friend_Menu_Button_003),
            Function()
                menteAgain = menteAgain OrElse Shown(Of Folder_Mente_Form)() IsNot Nothing
                Return Shown(Of Friend_Menu_Form)() IsNot Nothing
            End Function,
            Quit)
        Assert.Equal(2, entries)
        Assert.Equal("6 B", size)
        Assert.False(menteAgain)
    End Sub

    ''' <summary>
    ''' A trial user with 148 of 150 entries drops 3 paths on the menu's drop box (Alt+A): only
    ''' 2 are taken, the index stops at the trial's 150 and the "O" notice is due.
    ''' </summary>
    <Fact>
    Public Sub Drop_Stops_At_The_Trial_Limit()
        Dim paths = Inputs(148)
        Run(AltA(Of Friend_Menu_Form)(),
            Drop({paths(0), paths(1), paths(0)}),
            Function() Shown(Of Friend_Mente_Drop_Form)() Is Nothing AndAlso Shown(Of Friend_Menu_Form)() IsNot Nothing,
            Quit)
        Assert.Equal(150, CInt(Friend_Module_Table.dtIndex_Last_Entry))
        Assert.Equal("O", Friend_Module_Table.dtDrop_Form_Status)  ' set only by the drop box, which no later step opens
    End Sub

    ''' <summary>
    ''' An .Add_Index file already waiting in Watcher when the launcher starts is registered
    ''' once the menu is up.
    ''' </summary>
    <Fact>
    Public Sub Waiting_Add_Index_Registered_From_Start()
        Dim paths = Inputs()
        Dim watcher = Friend_Module_Table.dcProgram_Watcher_File_Dir.Replace("\", "/")
        File.WriteAllText(Path.Combine(watcher, "Add_Index_1.Add_Index"), "dsIndex_Add_F," & paths(0) & vbCrLf & "dsIndex_Add_P," & paths(1) & vbCrLf)
        Run(Function() Friend_Module_Table.dtMenu_Index_Last_Entry = 2 AndAlso Directory.GetFiles(watcher).Length = 0, Quit)
    End Sub

    ''' <summary>
    ''' With the menu open, an .Add_Index file the filer writes (and a filer's .Start
    ''' report) in the Watcher folder is registered (and the process tracked); a right click on
    ''' the new entry's index button shows its properties.
    ''' </summary>
    <Fact>
    Public Sub Filer_Add_Index_Registered_And_Shown_In_Properties()
        Dim paths = Inputs()
        Dim watcher As String = Nothing, proc As Friend_Module_Table.Dummy_dtProcess = Nothing, text As String = Nothing
        Run(Function()
            If Shown(Of Friend_Menu_Form)() Is Nothing Then Return False
            watcher = Friend_Module_Table.dcProgram_Watcher_File_Dir.Replace("\", "/")
            File.WriteAllText(Path.Combine(watcher, "Process_1.Start"), "Friend_of_Filer_Proc ,F1" & vbCrLf & "dtProcess_Process_No ,4242" & vbCrLf &
                              "dtProcess_Path       ," & Home & vbCrLf & "dtProcess_Start_Time ," & Now & vbCrLf)
            File.WriteAllText(Path.Combine(watcher, "Add_Index_1.Add_Index"), "dsIndex_Add_F," & paths(0) & vbCrLf & "dsIndex_Add_P," & paths(1) & vbCrLf)
            Return True
        End Function,
        Function() Friend_Module_Table.dtMenu_Index_Last_Entry = 2 AndAlso Directory.GetFiles(watcher).Length = 0,
        Click(Function() Shown(Of Friend_Menu_Form)()?.Friend_Menu_Index_Botton),
        Function()
            Dim f = Shown(Of Friend_Index_001_Form)()
            If f Is Nothing Then Return False
            proc = Friend_Module_Table.dtProcess_Proc.First(Function(p) p.Process_No = 4242)
            Raise(f.Friend_Index_Button, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Return True
        End Function,
        Function()
            Dim p = Shown(Of Friend_Property_Messge_Form)()
            If p Is Nothing Then Return False
            text = p.Friend_Property_TextBox.Text
            p.Close()
            Return True
        End Function,
        Quit)
        Assert.Equal("S", proc.Status)
        Assert.Contains("m_memo.txt", text)
        Assert.Contains("6 B", text)
    End Sub

    ''' <summary>
    ''' In maintenance a right click on entry 2 opens its edit dialog; at size L, ticking the
    ''' fuka line there shows that line in the dialog's preview.
    ''' </summary>
    <Fact>
    Public Sub Edit_Dialog_Preview_Shows_The_Ticked_Fuka_Line()
        Friend_Module_Table.dtOption_Select_27 = 0
        Friend_Module_Table.dtOption_Select_28 = 1
        Inputs(2)
        Dim lines As String() = Nothing, fuka As String = Nothing
        Run(Click(Function() Shown(Of Friend_Menu_Form)()?.Friend_Menu_Mente_Button),
            Function()
                Dim f = Shown(Of Friend_Index_002_Form)()
                If f Is Nothing Then Return False
                f.BeginInvoke(Sub() Raise(f.Friend_Index_Button, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
                Return True
            End Function,
            Function()
                Dim u = Shown(Of Friend_Mente_Index_Update_Form)()
                If u Is Nothing Then Return False
                u.Friend_Index_Height_L_RadioButton.Checked = True
                u.Friend_Mente_Fuka_CheckBox.Checked = True
                lines = u.Friend_Index_Button.Text.Split({vbCrLf}, StringSplitOptions.None)
                fuka = Friend_Module_Table.dtButton_Edit.Button_04
                u.Friend_Update_Form_キャンセル_Button.PerformClick()
                Return True
            End Function,
            Click(Function() Shown(Of Folder_Mente_Form)()?.Mente_Menu_Button),
            Click(Function() Shown(Of Friend_Left_Menu_Form)()?.Friend_Menu_Button_005))
        Assert.Equal(3, lines.Length)
        Assert.Equal(fuka, lines(2))
    End Sub

    ''' <summary>
    ''' Alt+7 on the help submenu, which lists six entries for a user without debug mode, chooses
    ''' nothing: the hidden debug menu stays shut.
    ''' </summary>
    <Fact>
    Public Sub Alt_Number_Past_The_Listed_Entries_Chooses_Nothing()
        Inputs()
        Dim debug = False
        Run(Click(Function() Shown(Of Friend_Menu_Form)()?.Friend_Menu_Help_Button),
            Function()
                Dim l = Shown(Of Friend_Left_Menu_Form)()
                If l Is Nothing Then Return False
                l.BeginInvoke(Sub() Raise(l, "OnKeyDown", New KeyEventArgs(Keys.D7 Or Keys.Alt)))
                Return True
            End Function,
            Function()
                If Shown(Of Friend_Left_Menu_Form)() IsNot Nothing Then Return False
                Dim d = Shown(Of Friend_Debag_Form)()
                debug = d IsNot Nothing
                d?.Close()
                Return True
            End Function,
            Quit)
        Assert.False(debug)
    End Sub

    ''' <summary>A new entry takes the file's size; the master entry at dtIndex_Entry keeps its own.</summary>
    <Fact>
    Public Sub New_Index_Make_Sizes_The_File_Not_The_Master()
        Dim paths = Inputs()
        Friend_Module_Table.dtIndex_Mast(0).Size = "kept"
        Friend_Module_Table.dtIndex_Entry = 1
        Friend_Module_Table.dtIndex_Param = Friend_Module_Table.dtIndex_Init
        Friend_Module_Table.dtIndex_Param.Path = paths(0)
        Friend_Module_Drop.Friend_Module_New_Index_Make()
        Assert.Equal("6 B", Friend_Module_Table.dtIndex_Param.Size)
        Assert.Equal("kept", Friend_Module_Table.dtIndex_Mast(0).Size)
    End Sub

    ''' <summary>
    ''' The start-up scan of the Watcher folder removes a .Msg file, and ends although an
    ''' .Add_Index file (left for the menu to add) stays in it.
    ''' </summary>
    <Fact>
    Public Sub Watcher_Scan_Ends_When_Files_Stay()
        Dim dir = Friend_Module_Table.dcProgram_Watcher_File_Dir
        Dim scan = Function()
                       Dim t As New Threading.Thread(Sub() Friend_Module_Watcher_Directory.Friend_Module_Watcher_Directory_Proc())
                       t.Start()
                       If t.Join(5000) Then Return True
                       t.Abort()
                       Return False
                   End Function
        File.WriteAllText(Path.Combine(dir, "a.Msg"), "x")
        Dim msgEnded = scan()
        File.WriteAllText(Path.Combine(dir, "b.Add_Index"), "dsIndex_Add_F," & Path.Combine(Home, "x.txt") & vbCrLf)
        File.SetLastWriteTime(Path.Combine(dir, "b.Add_Index"), Now.AddMinutes(-1))
        Dim overEnded = scan()
        Assert.True(msgEnded)
        Assert.True(overEnded)
        Assert.Equal("Copy", Friend_Module_Table.dcProgram_Add_File_Mode)
        Assert.Equal(1, Directory.GetFiles(dir).Length)
    End Sub
End Class
