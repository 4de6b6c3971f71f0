Imports System.IO
Imports Friend_of_Shortcut

''' <summary>
''' Option, colour and extension forms, help, debug view, keys and quit. Forms are driven
''' by a Timer, one visible form a tick; clicks that open another modal form go through BeginInvoke.
''' </summary>
Public Class OptionTests

    ''' <summary>
    ''' A new instance per test, so each test begins with the fresh home and module state NewHome
    ''' gives.
    ''' </summary>
    Public Sub New()
        NewHome()
    End Sub

    ''' <summary>One step for the whole run: each tick hands the top modal form to tick (message boxes get OK) until the end form shows.</summary>
    Private Shared Function EachTick(tick As Action(Of Form)) As Func(Of Boolean)
        ' Meant as the only step of a run: False on every tick until the end form is the top modal
        ' form, so Run then counts its one step.
        Return Function()
                   Dim f = Top()
                   ' Run answers the first message box (the trial notice) itself; later ones get
                   ' OK here, without calling tick.
                   If TypeOf f Is Friend_Messge_OK_Form Then
                       CType(f, Friend_Messge_OK_Form).Folder_Friend_Msg_OK_Button.PerformClick()
                   ElseIf f IsNot Nothing AndAlso TypeOf f IsNot Friend_Ended_Form Then
                       tick(f)
                   End If
                   Return TypeOf f Is Friend_Ended_Form
               End Function
    End Function

    Private Shared Sub Key(f As Form, k As Keys)
        ' OnKeyDown is protected, so Raise invokes it by reflection; BeginInvoke defers it to the
        ' message loop, so a form the key opens runs its modal loop outside the tick. A key is a
        ' modifier and a key combined, e.g. Alt Or O.
        f.BeginInvoke(Sub() Raise(f, "OnKeyDown", New KeyEventArgs(k)))
    End Sub

    <Fact>
    Public Sub Function_Options_Saved_To_Registry_And_Read_Back()
        ' Initialised before the save, so only option 22 differs from the registry defaults.
        Friend_Module_Registry.Friend_Module_Registry_Initilaize()
        Friend_Module_Table.dtOption_Select_22 = 1
        Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Save()
        ' Memory now holds 0 while the registry holds 1; the test expects the form to open with
        ' Knock 2 checked, the saved 1.
        Friend_Module_Table.dtOption_Select_22 = 0
        Dim readOnOpen As Boolean
        ShowDialog(New Friend_Option_Form(),
                   Sub(f)
                       Dim o = CType(f, Friend_Option_Form)
                       readOnOpen = o.Friend_Menu_Knock_2_RadioButton.Checked
                       ' Choosing Knock 1 and closing is expected to save option 22 as 0.
                       o.Friend_Menu_Knock_1_RadioButton.Checked = True
                       o.Friend_Menu_Option_Close_Button.PerformClick()
                   End Sub)

        ' 9 is neither value, so only a read that overwrites it can pass the assertion.
        Friend_Module_Table.dtOption_Select_22 = 9
        Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Input()
        Assert.True(readOnOpen)
        Assert.Equal(0, CInt(Friend_Module_Table.dtOption_Select_22))
    End Sub

    <Fact>
    Public Sub Colour_Options_And_Sub_Form_Saved_To_Registry()
        ' Both initialisers run first, so the colour form starts from default colours and a fresh
        ' registry.
        Friend_Module_Table.Folder_Friend_Module_Table_Sub_First_Initilaize()
        Friend_Module_Registry.Friend_Module_Registry_Initilaize()
        Dim picked As Boolean
        ShowDialog(New Friend_Option_Color_Form(),
                   Sub(f)
                       ' The sub form is modal above the colour form and is the top form while
                       ' open; picked keeps later colour-form ticks from opening it again.
                       If TypeOf f Is Friend_Option_Color_Sub_Form Then
                           Dim s = CType(f, Friend_Option_Color_Sub_Form)
                           s.Friend_Color_Control_Select_CheckBox.Checked = True
                           ' The test expects index 3 to come back as option 01 = 3 and as
                           ' Aquamarine for the folder background.
                           s.Friend_Color_Control_Color_ComboBox.SelectedIndex = 3
                           picked = True
                           s.Friend_Color_確定_Button.PerformClick()
                       ElseIf Not picked Then
                           Dim c = CType(f, Friend_Option_Color_Form)
                           c.Friend_Back_RadioButton_Navy.Checked = True
                           ' The update button opens the sub form modally, so the press goes
                           ' through BeginInvoke to keep it outside the tick.
                           c.BeginInvoke(Sub() c.Friend_Color_Index_Folder_Update_Button.PerformClick())
                       Else
                           ' Reached only after the sub form has closed with its pick; the apply
                           ' button is expected to save everything to the registry.
                           CType(f, Friend_Option_Color_Form).Friend_Menu_反映_Button.PerformClick()
                       End If
                   End Sub)

        Friend_Module_Table.dtOption_Select_01 = 0
        Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Input()
        Assert.Equal(3, CInt(Friend_Module_Table.dtOption_Select_01))
        Assert.Equal(Color.Navy.ToArgb(), Friend_Module_Table.dtOption_Color_Form_Color.ToArgb())
        Assert.Equal(Color.Aquamarine.ToArgb(), Friend_Module_Table.dtOption_Color_Index_Folder_Back.ToArgb())
    End Sub

    <Fact>
    Public Sub Unused_Index_Size_X_Kept_When_Options_Reopened()
        ' Set in memory only; closing the option form is expected to save it, and the read below
        ' should bring back 'X' together with option 3.
        Friend_Module_Table.dtIndex_Not_Use.Index_Type = "X"c
        ShowDialog(New Friend_Option_Form(), Sub(f) CType(f, Friend_Option_Form).Friend_Menu_Option_Close_Button.PerformClick())

        Friend_Module_Table.dtOption_Nou_Use_Index_Type = 0
        Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Input()
        Assert.Equal("X"c, Friend_Module_Table.dtIndex_Not_Use.Index_Type)
        Assert.Equal(3, Friend_Module_Table.dtOption_Nou_Use_Index_Type)
    End Sub

    <Fact>
    Public Sub Colour_Reset_Saves_Default_Menu_Colours()
        Friend_Module_Table.Folder_Friend_Module_Table_Sub_First_Initilaize()
        Friend_Module_Registry.Friend_Module_Registry_Initilaize()
        ShowDialog(New Friend_Option_Color_Form(),
                   Sub(f)
                       Dim c = CType(f, Friend_Option_Color_Form)
                       ' 初期設定 resets the colours and 反映 applies them; the registry read should
                       ' then give gray menu buttons with white text.
                       c.Friend_Menu_初期設定_Button.PerformClick()
                       c.Friend_Menu_反映_Button.PerformClick()
                   End Sub)

        Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Input()
        Assert.Equal(Color.Gray.ToArgb(), Friend_Module_Table.dtOption_Color_Menu_Button.ToArgb())
        Assert.Equal(Color.White.ToArgb(), Friend_Module_Table.dtOption_Color_Menu_Button_Font.ToArgb())
    End Sub

    <Fact>
    Public Sub Sub_Form_Slider_Moved_Back_Restores_Incoming_Colour_Name()
        Friend_Module_Table.Folder_Friend_Module_Table_Sub_First_Initilaize()
        ' The incoming colour: Navy, numbered 88 and named "88 Navy", with white text.
        Friend_Module_Table.dtColor_Form_Color_Title = "メニュー"
        Friend_Module_Table.dtColor_Form_Input_Back_Color = Color.Navy
        Friend_Module_Table.dtColor_Form_Input_Back_Color_No = 88
        Friend_Module_Table.dtColor_Form_Input_Back_Color_Name = "88 Navy"
        Friend_Module_Table.dtColor_Form_Input_Font_Color = Color.White
        Dim name As String = Nothing
        ShowDialog(New Friend_Option_Color_Sub_Form(),
                   Sub(f)
                       Dim s = CType(f, Friend_Option_Color_Sub_Form)
                       ' Setting Value raises no Scroll event, so OnScroll is invoked by
                       ' reflection after each move. R goes to 40 and back to 0, Navy's red part,
                       ' so the colour equals the incoming one again and its name should return.
                       For Each r In {40, 0}
                           s.Friend_Color_R_TrackBar.Value = r
                           GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s.Friend_Color_R_TrackBar, {EventArgs.Empty})
                       Next
                       ' Read before 確定 closes the form.
                       name = Friend_Module_Table.dtColor_Form_Output_Back_Color_Name
                       s.Friend_Color_確定_Button.PerformClick()
                   End Sub)

        Assert.Equal("88 Navy", name)
    End Sub

    Private Shared Function ExeFormAdd(kaku As String, pick As Boolean) As String
        ' A fresh folder on each call, holding a prog subfolder with a real file named viewer.exe,
        ' a copy of the program's assembly, for the file list to show.
        Dim dir = Path.Combine(Home, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "prog"))
        File.Copy(GetType(Friend_Main_Form).Assembly.Location, Path.Combine(dir, "prog", "viewer.exe"))
        ' Points the Proc folder at this call's folder; the extension test reads the icon file
        ' from there.
        Friend_Module_Table.dcProgram_Proc_File_Dir = dir
        Dim msg As String = Nothing
        ShowDialog(New Friend_Menu_Exe_Icon_Form(),
                   Sub(f)
                       Dim x = CType(f, Friend_Menu_Exe_Icon_Form)
                       ' Setting the directory list's path is expected to fill the file list with
                       ' viewer.exe; pick = False leaves it unselected.
                       x.Friend_Menu_Exe_DirListBox.Path = Path.Combine(dir, "prog")
                       If pick Then x.Friend_Menu_Exe_FileListBox.SelectedIndex = 0
                       x.Friend_Menu_Exe_Kaku_TextBox.Text = kaku
                       x.Friend_Menu_Exe_Add_Button.PerformClick()
                       ' The label holds the add's result message, read before the form closes.
                       msg = x.Friend_Menu_Exe_Msg_Label.Text
                       x.Friend_Menu_Exe_Term_Button.PerformClick()
                   End Sub)
        Return msg
    End Function

    <Fact>
    Public Sub Extension_Mapping_Saved_To_Lnk_File_And_Read_Back()
        Assert.Equal("*I エントリを追加しました。", ExeFormAdd("*.hgx", True))
        Assert.Contains("dtExe_Prog_Kaku  ,*.hgx", File.ReadAllText(Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Icon_File_Name))

        ' Zeroing the count and reading the file must rebuild one entry from disk: the program
        ' name without its folder, and status "A".
        Friend_Module_Table.dtExe_Prog_Last_Entry = 0
        Friend_Module_Icon.Friend_Module_Icon_Param_Read()
        Assert.Equal(1, CInt(Friend_Module_Table.dtExe_Prog_Last_Entry))
        Assert.Equal("viewer.exe", Friend_Module_Table.dtExe_Prog(0).Exe_Prog)
        Assert.Equal("A", CStr(Friend_Module_Table.dtExe_Prog(0).Status))
    End Sub

    <Fact>
    Public Sub Add_Refuses_Bad_Extension_Missing_Program_And_Registered_Extension()
        ' An extension without "*." is refused first, then an add with no program picked. After
        ' one good add, the same extension is refused as already registered. Only the good add is
        ' counted.
        Assert.Equal("*W 不正な拡張子です。", ExeFormAdd("hgx", True))
        Assert.Equal("*W 不正なアプリケーションです。", ExeFormAdd("*.hgx", False))
        ExeFormAdd("*.hgx", True)
        Assert.Equal("*W 登録済の拡張子です。", ExeFormAdd("*.hgx", True))
        Assert.Equal(1, CInt(Friend_Module_Table.dtExe_Prog_Last_Entry))
    End Sub

    <Fact>
    Public Sub Up_Hold_And_Delete_After_Add_Act_On_The_Row_Shown()
        ExeFormAdd("*.aaa", True)
        Dim up, hold As Integer
        ShowDialog(New Friend_Menu_Exe_Icon_Form(),
                   Sub(f)
                       Dim x = CType(f, Friend_Menu_Exe_Icon_Form)
                       ' Row 0 is the *.aaa entry from the first call; *.bbb added from it goes to
                       ' row 1.
                       x.Friend_Menu_Exe_ListBox.SelectedIndex = 0
                       x.Friend_Menu_Exe_Kaku_TextBox.Text = "*.bbb"
                       x.Friend_Menu_Exe_Add_Button.PerformClick()
                       x.Friend_Menu_Exe_ListBox.SelectedIndex = 1
                       ' UP moves row 1 to row 0 and the selection follows, so up is 0 and *.bbb
                       ' ends in slot 0.
                       x.Friend_Menu_Exe_UP_Button.PerformClick()
                       up = x.Friend_Menu_Exe_ListBox.SelectedIndex
                       x.Friend_Menu_Exe_ListBox.SelectedIndex = 2          ' the add row
                       ' HOLD on the add row leaves the selection where it is, so hold is 2.
                       x.Friend_Menu_Exe_HOLD_Button.PerformClick()
                       hold = x.Friend_Menu_Exe_ListBox.SelectedIndex
                       x.Friend_Menu_Exe_ListBox.SelectedIndex = 0          ' *.bbb's path, a new extension
                       x.Friend_Menu_Exe_Kaku_TextBox.Text = "*.ccc"
                       x.Friend_Menu_Exe_Add_Button.PerformClick()
                       ' Delete acts on the row the add left shown, the new *.ccc in slot 2, which
                       ' stays in the table with status "D".
                       x.Friend_Menu_Exe_Delete_Button.PerformClick()
                       x.Friend_Menu_Exe_Term_Button.PerformClick()
                   End Sub)

        Assert.Equal(0, up)
        Assert.Equal(2, hold)
        Assert.Equal("*.bbb", Friend_Module_Table.dtExe_Prog(0).Kaku)
        Assert.Equal("A", CStr(Friend_Module_Table.dtExe_Prog(0).Status))
        Assert.Equal("D", CStr(Friend_Module_Table.dtExe_Prog(2).Status))
    End Sub

    <Fact>
    Public Sub Help_Starts_Key_Help_Program_And_Warns_On_Missing_Help()
        ' A script under the key-help program's name in the home folder touches a file when it
        ' starts.
        Dim fake = Path.Combine(Home, "Friend_of_Shortcut_Key_Help.exe")
        File.WriteAllText(fake, "#!/bin/sh" & vbLf & "touch """ & Home & "/started""" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & fake).WaitForExit()
        Dim stepNo As Integer, warning As String = Nothing
        ' Menu ticks at stepNo 0 and 2 open the help pop-up. Pop-up ticks pick 004 first, expected
        ' to start key help, and 002 second, expected to warn. At 4 the menu tick reads the
        ' warning and ends the program.
        Run(EachTick(Sub(f)
                     If TypeOf f Is Friend_Menu_Form Then
                         Dim m = CType(f, Friend_Menu_Form)
                         Select Case stepNo
                             Case 0, 2
                                 stepNo += 1
                                 m.BeginInvoke(Sub() m.Friend_Menu_Help_Button.PerformClick())
                             Case 4
                                 warning = Friend_Module_Table.dtShort_Msg
                                 stepNo += 1
                                 Friend_Module_Table.dtMain_Form_Return = "TERM"
                                 m.Close()
                         End Select
                     ElseIf TypeOf f Is Friend_Left_Menu_Form Then
                         Dim l = CType(f, Friend_Left_Menu_Form)
                         stepNo += 1
                         ' stepNo has just become 2 on the first pop-up and 4 on the second.
                         If stepNo = 2 Then l.Friend_Menu_Button_004.PerformClick() Else l.Friend_Menu_Button_002.PerformClick()
                     End If
                 End Sub))

        ' The script runs on its own, so the test polls for its file for up to 10 s.
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do Until File.Exists(Path.Combine(Home, "started")) OrElse sw.Elapsed.TotalSeconds > 10
            Threading.Thread.Sleep(100)
        Loop
        Assert.True(File.Exists(Path.Combine(Home, "started")))
        Assert.Contains("操作ヘルプにアクセスできません", warning)
    End Sub

    <Fact>
    Public Sub Debug_View_Offered_When_Marker_File_Exists()
        ' Only the marker file's presence matters; it is written empty.
        File.WriteAllText(Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Debag_Mode_File, "")
        Dim entries As Integer, listed As Integer, stepNo As Integer, logged As Boolean
        Run(EachTick(Sub(f)
                     If TypeOf f Is Friend_Menu_Form Then
                         Dim m = CType(f, Friend_Menu_Form)
                         If stepNo = 0 Then
                             stepNo = 1
                             m.BeginInvoke(Sub() m.Friend_Menu_Help_Button.PerformClick())
                         ElseIf stepNo = 3 Then
                             stepNo = 4
                             Friend_Module_Table.dtMain_Form_Return = "TERM"
                             m.Close()
                         End If
                     ElseIf TypeOf f Is Friend_Left_Menu_Form Then
                         ' With the marker present, the help pop-up is expected to have 7 entries,
                         ' the seventh opening the debug form.
                         entries = Friend_Module_Table.dtLeft_Form_Req_Menu_Entry
                         stepNo = 2
                         CType(f, Friend_Left_Menu_Form).Friend_Menu_Button_007.PerformClick()
                     ElseIf TypeOf f Is Friend_Debag_Form Then
                         Dim d = CType(f, Friend_Debag_Form)
                         d.Friend_Debag_Registry_Button.PerformClick()
                         listed = d.Friend_Debag_ListBox.Items.Count
                         ' Deleted first, so Registry_Sub_Version found in the log can only come
                         ' from the log-output button.
                         File.Delete(Friend_Module_Table.dcLog_File_Dir & Friend_Module_Table.dcLog_File_Name)
                         d.Friend_Debag_ログ出力_Button.PerformClick()
                         logged = File.ReadAllText(Friend_Module_Table.dcLog_File_Dir & Friend_Module_Table.dcLog_File_Name).Contains("Registry_Sub_Version")
                         stepNo = 3
                         d.Friend_Debag_閉じる_Button.PerformClick()
                     End If
                 End Sub))

        Assert.Equal(7, entries)
        Assert.True(listed > 0)
        Assert.True(logged)
    End Sub

    <Fact>
    Public Sub Menu_Bar_Keys_Open_Submenu_Close_Open_And_End()
        Dim title As String = Nothing, closedWidth As Integer = -1, openWidth As Integer = -1, stepNo As Integer
        Run(EachTick(Sub(f)
                     If TypeOf f Is Friend_Menu_Form Then
                         Dim m = CType(f, Friend_Menu_Form)
                         ' Every menu tick counts: Alt+O at 1, Alt+W at 3, Alt+F1 at 4 after
                         ' reading the closed width, Alt+T at 5 after reading the open width. Keys
                         ' are deferred, so each width shows the previous key's result. A menu
                         ' tick before the submenu shows lands on 2, which does nothing.
                         stepNo += 1
                         Select Case stepNo
                             Case 1 : Key(m, Keys.Alt Or Keys.O)
                             Case 3 : Key(m, Keys.Alt Or Keys.W)
                             Case 4 : closedWidth = m.Width : Key(m, Keys.Alt Or Keys.F1)
                             Case 5 : openWidth = m.Width : Key(m, Keys.Alt Or Keys.T)
                         End Select
                     ElseIf TypeOf f Is Friend_Left_Menu_Form Then
                         title = CType(f, Friend_Left_Menu_Form).Friend_Title_TextBox.Text
                         stepNo = 2
                         ' The submenu sets the count to 2 either way; after Alt+1 the menu form
                         ' is top again, and its next tick makes the count 3.
                         Key(f, Keys.Alt Or Keys.D1)
                     End If
                 End Sub))

        Assert.Equal("オプションのサブメニュー", title)
        Assert.Equal(CInt(Friend_Module_Table.dtMenu_Form_Width_Close), closedWidth)
        Assert.Equal(CInt(Friend_Module_Table.dtMenu_Form_Width_Open), openWidth)
        Assert.Equal("TERM", Friend_Module_Table.dtMain_Form_Return)
    End Sub

    <Fact>
    Public Sub Quit_Saves_Index_History_Icon_Map_And_Registry()
        ' Set a second back, so a save in the same second still passes the >= check below.
        Dim started = DateTime.Now.AddSeconds(-1), stepNo As Integer
        ' The end form then runs its own saves, which the file times below check.
        KeepEndForm = True
        Run(EachTick(Sub(f)
                     If TypeOf f Is Friend_Menu_Form AndAlso stepNo = 0 Then
                         Dim m = CType(f, Friend_Menu_Form)
                         stepNo = 1
                         ' Set while the program runs, so only the quit's registry save can bring
                         ' it back as 2 below.
                         Friend_Module_Table.dtOption_Select_51 = 2
                         ' The menu button opens the main pop-up, where entry 002 quits.
                         m.BeginInvoke(Sub() m.Friend_Menu_Button.PerformClick())
                     ElseIf TypeOf f Is Friend_Left_Menu_Form Then
                         CType(f, Friend_Left_Menu_Form).Friend_Menu_Button_002.PerformClick()
                     End If
                 End Sub))

        Assert.Equal("TERM", Friend_Module_Table.dsEnded_Proc_Mode)
        ' The icon map, master, Windows index and history master must each have been written since
        ' the start.
        For Each p In {Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Icon_File_Name,
                       Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Mast_File_Name,
                       Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Wind_File_Name,
                       Friend_Module_Table.dcProgram_History_File_Dir & "/" & Friend_Module_Table.dcProgram_History_Master_File}
            Assert.True(File.GetLastWriteTime(p) >= started, p)
        Next
        Friend_Module_Table.dtOption_Select_51 = 0
        Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Input()
        Assert.Equal(2, CInt(Friend_Module_Table.dtOption_Select_51))
    End Sub
End Class
