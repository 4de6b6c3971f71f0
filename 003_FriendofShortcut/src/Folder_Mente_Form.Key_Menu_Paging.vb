' Drives the maintenance form's menu panel. It forwards a key request to one of forty index forms,
' shows the current page or group position, and offers a menu that ends either maintenance or the
' whole program, with or without saving. It also has a discard-and-reload button and a page-up
' button whose right click opens a page picker. All data passes through shared variables: a caller
' fills request values, calls a routine or shows a modal form, and reads the results back from
' other shared variables after it returns. Every routine here that closes the index forms first
' sets dtMente_Form_Control_Reqest to "T", and the routines that reopen them set it to "O".
Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Forwards the pending key mode and index entry to the index form selected by
    ''' dtMente_Form_Key_Botton_Entry and lets that form act on them. The values are written into
    ''' that form's own shared Mode and Entry variables before its Control routine runs, so the
    ''' routine sees the new request.
    ''' </summary>
    Private Sub Mente_Menu_Index_Key_Mode_Select_Proc()
        ' Only button numbers 1 to 40 are handled. Zero, a negative number or anything above 40
        ' matches no case, so nothing is assigned and no form is called.
        Select Case dtMente_Form_Key_Botton_Entry
            Case Is = 1
                dtIndex_Form_001_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_001_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_001_Form.Friend_Index_001_Control()
            Case Is = 2
                dtIndex_Form_002_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_002_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_002_Form.Friend_Index_002_Control()
            Case Is = 3
                dtIndex_Form_003_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_003_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_003_Form.Friend_Index_003_Control()
            Case Is = 4
                dtIndex_Form_004_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_004_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_004_Form.Friend_Index_004_Control()
            Case Is = 5
                dtIndex_Form_005_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_005_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_005_Form.Friend_Index_005_Control()
            Case Is = 6
                dtIndex_Form_006_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_006_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_006_Form.Friend_Index_006_Control()
            Case Is = 7
                dtIndex_Form_007_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_007_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_007_Form.Friend_Index_007_Control()
            Case Is = 8
                dtIndex_Form_008_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_008_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_008_Form.Friend_Index_008_Control()
            Case Is = 9
                dtIndex_Form_009_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_009_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_009_Form.Friend_Index_009_Control()
            Case Is = 10
                dtIndex_Form_010_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_010_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_010_Form.Friend_Index_010_Control()
            Case Is = 11
                dtIndex_Form_011_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_011_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_011_Form.Friend_Index_011_Control()
            Case Is = 12
                dtIndex_Form_012_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_012_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_012_Form.Friend_Index_012_Control()
            Case Is = 13
                dtIndex_Form_013_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_013_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_013_Form.Friend_Index_013_Control()
            Case Is = 14
                dtIndex_Form_014_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_014_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_014_Form.Friend_Index_014_Control()
            Case Is = 15
                dtIndex_Form_015_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_015_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_015_Form.Friend_Index_015_Control()
            Case Is = 16
                dtIndex_Form_016_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_016_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_016_Form.Friend_Index_016_Control()
            Case Is = 17
                dtIndex_Form_017_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_017_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_017_Form.Friend_Index_017_Control()
            Case Is = 18
                dtIndex_Form_018_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_018_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_018_Form.Friend_Index_018_Control()
            Case Is = 19
                dtIndex_Form_019_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_019_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_019_Form.Friend_Index_019_Control()
            Case Is = 20
                dtIndex_Form_020_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_020_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_020_Form.Friend_Index_020_Control()
            Case Is = 21
                dtIndex_Form_021_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_021_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_021_Form.Friend_Index_021_Control()
            Case Is = 22
                dtIndex_Form_022_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_022_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_022_Form.Friend_Index_022_Control()
            Case Is = 23
                dtIndex_Form_023_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_023_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_023_Form.Friend_Index_023_Control()
            Case Is = 24
                dtIndex_Form_024_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_024_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_024_Form.Friend_Index_024_Control()
            Case Is = 25
                dtIndex_Form_025_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_025_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_025_Form.Friend_Index_025_Control()
            Case Is = 26
                dtIndex_Form_026_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_026_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_026_Form.Friend_Index_026_Control()
            Case Is = 27
                dtIndex_Form_027_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_027_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_027_Form.Friend_Index_027_Control()
            Case Is = 28
                dtIndex_Form_028_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_028_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_028_Form.Friend_Index_028_Control()
            Case Is = 29
                dtIndex_Form_029_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_029_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_029_Form.Friend_Index_029_Control()
            Case Is = 30
                dtIndex_Form_030_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_030_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_030_Form.Friend_Index_030_Control()
            Case Is = 31
                dtIndex_Form_031_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_031_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_031_Form.Friend_Index_031_Control()
            Case Is = 32
                dtIndex_Form_032_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_032_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_032_Form.Friend_Index_032_Control()
            Case Is = 33
                dtIndex_Form_033_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_033_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_033_Form.Friend_Index_033_Control()
            Case Is = 34
                dtIndex_Form_034_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_034_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_034_Form.Friend_Index_034_Control()
            Case Is = 35
                dtIndex_Form_035_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_035_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_035_Form.Friend_Index_035_Control()
            Case Is = 36
                dtIndex_Form_036_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_036_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_036_Form.Friend_Index_036_Control()
            Case Is = 37
                dtIndex_Form_037_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_037_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_037_Form.Friend_Index_037_Control()
            Case Is = 38
                dtIndex_Form_038_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_038_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_038_Form.Friend_Index_038_Control()
            Case Is = 39
                dtIndex_Form_039_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_039_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_039_Form.Friend_Index_039_Control()
            Case Is = 40
                dtIndex_Form_040_Mode = dtMente_Form_Key_Mode
                dtIndex_Form_040_Entry = dtMente_Form_Key_Index_Entry
                Friend_Index_040_Form.Friend_Index_040_Control()
        End Select
    End Sub
    ''' <summary>
    ''' Pops up a short status message beside the form instead of doing any navigation. The message
    ''' shows the position held in the dtMenu_ counters, not the dtMente_ ones used for the button
    ''' caption further down.
    ''' </summary>
    Private Sub Mente_Form_Button_Click(sender As Object, e As EventArgs) Handles Mente_Form_Button.Click
        dtShort_Msg_Top = Me.Top
        ' Top and left are screen coordinates, so the message sits level with the form's top and
        ' just past its right edge, 300 pixels wide.
        dtShort_Msg_Left = Me.Left + Me.Width
        dtShort_Msg_Width = 300
        ' The message depends on dtOption_Select_10: 0 shows page and index position, 1 shows
        ' group and index position within the group. Any other value leaves dtShort_Msg with
        ' whatever text it last held.
        Select Case dtOption_Select_10
            Case Is = 0		'ページ管理モード
                dtShort_Msg = "[ページ管理モード]" & vbCrLf &
                                    "Page ( " & dtMenu_Page_Proc_Entry & " / " & dtMenu_Page_Last_Entry & " ) " &
                                    "Index ( " & dtMenu_Index_Start_Entry & " / " & dtMenu_Index_Last_Entry & " )"
            Case Is = 1		'グループ管理モード
                dtShort_Msg = "[グループ管理モード]" & vbCrLf &
                                    "Group ( " & dtMenu_Group_Proc_Entry & " / " & dtMenu_Group_Last_Entry & " ) " &
                                    "Index ( " & dtMenu_Group_Index_Proc_Entry & " / " & dtMenu_Group_Index_Make_Entry & " )"
        End Select
        ' The "L" tool message request is set only on this path before Friend_Mente_Short_Msg is
        ' called; the other message calls in this file leave it as it is.
        dtTool_Msg_Request = "L"
        Call Friend_Mente_Short_Msg()
    End Sub
    Private Sub Mente_Menu_Button_Click(sender As Object, e As EventArgs) Handles Mente_Menu_Button.Click
        Call Mente_Menu_Button_Click_Proc()
    End Sub
    ''' <summary>
    ''' Builds the five-entry maintenance submenu in the shared left-menu variables, shows it
    ''' modally next to the menu button, then dispatches on the entry chosen.
    ''' </summary>
    Private Sub Mente_Menu_Button_Click_Proc()
        ' Tells the left menu form how many entries of dtLeft_Form_Menu to use; it must agree with
        ' the five entries, indices 0 to 4, filled below.
        dtLeft_Form_Req_Menu_Entry = 5

        dtLeft_Form_Title = "＜メンテナンスメニューを選択＞"
        dtLeft_Form_Menu(0) = "・本サブメニューのクローズ　"
        dtLeft_Form_Menu(1) = "・メンテナンスのみ終了（全て反映）　"
        dtLeft_Form_Menu(2) = "・メンテナンスのみ終了（全て破棄）　"
        dtLeft_Form_Menu(3) = "・ショートカット友を終了（全て反映）　"
        dtLeft_Form_Menu(4) = "・ショートカット友を終了（全て破棄）　"

        ' The form's top plus the panel's top plus the button's top gives the button's screen row,
        ' so the submenu opens level with the button, just right of the panel.
        dtLeft_Form_Req_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Menu_Button.Top
        dtLeft_Form_Req_Left = Me.Left + Friend_Menu_Panel.Width
        ' ShowDialog blocks until the submenu closes, so dtLeft_Form_Select already holds the
        ' choice when the Select below runs. Disposing afterwards means each call starts from a
        ' freshly created menu form.
        Friend_Left_Menu_Form.ShowDialog()
        Friend_Left_Menu_Form.Dispose()

        ' As the inline comments show, each case value is one more than the menu array index: 2
        ' matches dtLeft_Form_Menu(1), up to 5 for dtLeft_Form_Menu(4). Value 1, closing the
        ' submenu, and any other value fall to Case Else and do nothing.
        Select Case dtLeft_Form_Select
            Case Is = 2		'In	： メンテを終了する(全登録）
                Call Mente_Menu_Button_Click_Proc_End()
            Case Is = 3		'In	: メンテを終了する（全て破棄）
                Call Mente_Menu_Button_Click_Proc_Ab_End()
            Case Is = 4		'In	: ショートカットを終了する（全登録）
                Call Mente_Menu_Button_Click_Proc_Term()
            Case Is = 5		'In	： ショートカットを終了する（全て破棄）
                Call Mente_Menu_Button_Click_Proc_Ab_Term()		'ショートカットを終了する（全て破棄）
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Ends maintenance, keeps all edits and returns to the main menu.
    ''' </summary>
    Private Sub Mente_Menu_Button_Click_Proc_End()
        ' The "T" request must be set before Friend_Mente_Index_Form_Term is called, matching
        ' every other place in this file that closes the index forms.
        dtMente_Form_Control_Reqest = "T"         '	メンテ：終了要求中（ウェイクアップ）
        Call Friend_Mente_Index_Form_Term()
        ' The save runs only after the index forms are closed. This routine and the Term routine
        ' are the two exit paths that call it.
        Call Friend_Module_Proc_Index_Save()
        ' A log line is written only when dcProgram_Memory_Mode is 1; any other value skips
        ' logging.
        If dcProgram_Memory_Mode = 1 Then       '	ログ情報：＝１：ログ情報を採取する場合
            dcLog_Data = "Mente Ended              "
            Call Friend_Module_Log_Sub_Memory_Data()
        End If
        ' "MENU" tells the caller of this form to go back to menu selection rather than exit the
        ' program.
        dtMain_Form_Return = "MENU"             'In	： インデックスに関するリターンコード終了（メニュー選択）
        ' Close is followed by Dispose, so nothing on this form may be used after this routine
        ' returns.
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Same as the routine above except that nothing is saved.
    ''' </summary>
    Private Sub Mente_Menu_Button_Click_Proc_Ab_End()
        ' The same close order as the saving exit: the "T" request first, then the index forms are
        ' closed.
        dtMente_Form_Control_Reqest = "T"       '	メンテ：終了要求中（ウェイクアップ）
        Call Friend_Mente_Index_Form_Term()
        If dcProgram_Memory_Mode = 1 Then       '	ログ情報：＝１：ログ情報を採取する場合
            dcLog_Data = "Mente Ended              "
            Call Friend_Module_Log_Sub_Memory_Data()
        End If
        ' The return code is "MENU", the same as the saving exit, so the caller cannot tell from
        ' it whether edits were kept.
        dtMain_Form_Return = "MENU"             'In		：　メンテナンス終了戻り（終了）
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Ends the whole program after saving: the same steps as Mente_Menu_Button_Click_Proc_End, but
    ''' the return code is "TERM".
    ''' </summary>
    Private Sub Mente_Menu_Button_Click_Proc_Term()
        dtMente_Form_Control_Reqest = "T"       '	メンテ：終了要求中（ウェイクアップ）
        Call Friend_Mente_Index_Form_Term()
        Call Friend_Module_Proc_Index_Save()
        If dcProgram_Memory_Mode = 1 Then       '	ログ情報：＝１：ログ情報を採取する場合
            dcLog_Data = "Mente Ended              "
            Call Friend_Module_Log_Sub_Memory_Data()
        End If
        ' "TERM" is the value the caller receives to end the program instead of showing the menu
        ' again.
        dtMain_Form_Return = "TERM"             'In		：　メンテナンス終了戻り（終了）
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Ends the whole program without calling Friend_Module_Proc_Index_Save, so unsaved edits are
    ''' dropped.
    ''' </summary>
    Private Sub Mente_Menu_Button_Click_Proc_Ab_Term()
        dtMente_Form_Control_Reqest = "T"       '	メンテ：終了要求中（ウェイクアップ）
        Call Friend_Mente_Index_Form_Term()
        If dcProgram_Memory_Mode = 1 Then       '	ログ情報：＝１：ログ情報を採取する場合
            dcLog_Data = "Mente Ended              "
            Call Friend_Module_Log_Sub_Memory_Data()
        End If
        dtMain_Form_Return = "TERM"             'In		：　メンテナンス終了戻り（終了）
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Throws away the maintenance edits and rebuilds the form's state. The index forms are closed,
    ''' the index data is copied again, the maintenance index is set up and the menu buttons are
    ''' reset, in that order.
    ''' </summary>
    Private Sub Mente_Menu_Re_Set_Button_Click(sender As Object, e As EventArgs) Handles Mente_Menu_Re_Set_Button.Click
        dtMente_Form_Control_Reqest = "T"
        Call Friend_Mente_Index_Form_Term()
        ' This copy runs only after the index forms are closed, so no open form is showing data
        ' that is being replaced.
        Call Friend_Module_Proc_Index_Copy()
        Call Friend_Mente_Menu_Index_Set_UP()
        Call Friend_Menu_Button_ReSet()
        ' The index forms are reopened only when at least one page exists; with zero pages they
        ' stay closed and a warning is shown instead.
        If dtMente_Page_Last_Entry > 0 Then
            dtMente_Form_Control_Reqest = "O"       '	メンテ：復帰要求中（ウェイクアップ）
            Call Friend_Mente_Index_Form_Open()
            Call Mente_Panel_Button_Change()
            ' Unlike the other messages in this file, Me.Top is not added to this top position.
            dtShort_Msg_Top = Friend_Menu_Panel.Top + Mente_Menu_Re_Set_Button.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*I メンテナンス情報の破棄" & vbCrLf &
                                "メンテナンス情報を破棄しました。"
            Call Friend_Mente_Short_Msg()
        Else
            dtShort_Msg_Top = Friend_Menu_Panel.Top + Mente_Menu_Re_Set_Button.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W メンテナンス情報の破棄" & vbCrLf &
                                "有効なインデックスが登録されてません。"
            Call Friend_Mente_Short_Msg()
        End If
        ' Brings the form back to the top after the message and any reopened index forms have been
        ' shown.
        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Handles both a plain left click and the click raised from a right-press, telling them apart
    ''' by dtMente_Form_Index_UP_Mode.
    ''' </summary>
    Private Sub Mente_Page_UP_Button_Click(sender As Object, e As EventArgs) Handles Mente_Page_UP_Button.Click
        ' Both page buttons are disabled while the work runs, and the Enabled check in the
        ' MouseDown handler relies on this. A right-press during the page picker therefore cannot
        ' start a second run.
        Mente_Page_UP_Button.Enabled = False
        Mente_Page_DOWN_Button.Enabled = False
        Select Case dtMente_Form_Index_UP_Mode
            Case Is = "F" 'In	： 押し続けモード
                Call Mente_Page_UP_Button_Right_Click_Proc()
            Case Else
                Call Mente_Page_UP_Button_Click_Proc()
        End Select
        ' Resetting to "N" means the next ordinary left click takes the normal path, even if the
        ' right-click path did not reset the mode itself.
        dtMente_Form_Index_UP_Mode = "N"
        Mente_Page_UP_Button.Enabled = True
        Mente_Page_DOWN_Button.Enabled = True
        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Only a right button press does anything here; a left press is left to the Click handler.
    ''' </summary>
    Private Sub Mente_Page_UP_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Mente_Page_UP_Button.MouseDown
        Select Case e.Button 'どのボタンが押されたか
            Case Is = Windows.Forms.MouseButtons.Left 'In	： 左クリック　（ページアップ）
            Case Is = Windows.Forms.MouseButtons.Right 'In	： 右クリック　（ページアップ押し続け）
                ' When stExtended_Mode_Page_Up_Down is 0, the right-press only resets the mode and
                ' does not click the button.
                Select Case stExtended_Mode_Page_Up_Down
                    Case Is = 0
                        dtMente_Form_Index_UP_Mode = "N"
                    Case Else
                        ' The Enabled check skips the request while a previous click is still
                        ' running. PerformClick then raises Click, which runs the right-click path
                        ' because the mode is now "F".
                        If Mente_Page_UP_Button.Enabled = True Then
                            dtMente_Form_Index_UP_Mode = "F"
                            Mente_Page_UP_Button.PerformClick()
                        End If
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Lets the user jump to any page through the page picker form and then rebuilds every page and
    ''' group position from the page chosen.
    ''' </summary>
    Private Sub Mente_Page_UP_Button_Right_Click_Proc()
        ' When dtOption_Select_110 is 1, only the restriction message is shown and the mode is
        ' reset. No page picker opens.
        If dtOption_Select_110 = 1 Then		'＝0	ページを押し続けない　＝1	ページを押し続ける
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W 試用期間中の制限によりご利用できません。"
            Call Friend_Mente_Short_Msg()
            dtMente_Form_Index_UP_Mode = "N"
        Else
            ' With zero or fewer pages there is nothing to pick, so a warning is shown and the
            ' picker is not opened.
            If dtMente_Page_Last_Entry <= 0 Then
                dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top
                dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W インデックスの前頁表示" & vbCrLf &
                               "有効なインデックスが登録されてません。"
                Call Friend_Mente_Short_Msg()
            Else
                ' The picker's request values must be filled in before ShowDialog, because the
                ' picker reads them when it opens. It starts from the current page and sits next
                ' to the page-up button, using that button's width.
                dtPage_Call_Mode = "U"
                dtPage_Call_Index = "D"
                dtPage_Call_Form_Page_Entry = dtMente_Page_Proc_Entry
                dtPage_Call_Form_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top
                dtPage_Call_Form_Left = Me.Left + Friend_Menu_Panel.Width
                dtPage_Call_Form_Width = Mente_Page_UP_Button.Width
                ' The picker is modal, so dtPage_Return_Page_Entry is set by the time the
                ' comparison below runs.
                Call Friend_Page_Form.ShowDialog()
                Call Friend_Page_Form.Dispose()
                ' If the same page comes back, nothing is closed, changed or redrawn.
                If dtPage_Return_Page_Entry <> dtPage_Call_Form_Page_Entry Then
                    ' The index forms are closed before the shared page and group positions
                    ' change, and they are reopened further down with the new values.
                    dtMente_Form_Control_Reqest = "T" 'In	: メンテ：終了要求中（ウェイクアップ）
                    Call Friend_Mente_Index_Form_Term()

                    dtMente_Page_Proc_Entry = dtPage_Return_Page_Entry
                    ' Page numbers start at 1 and the dtPage array starts at 0, so page 3 reads
                    ' dtPage(2), and the same offset applies to dtIndex and dtGroup. A page number
                    ' of 0 or below would index below the array.
                    dtMente_Index_Start_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Start_Entry
                    dtMente_Index_Ended_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Ended_Entry
                    dtMente_Index_Make_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Use_Entry
                    ' The group is taken from the first index on the new page. For example, if
                    ' page 3 starts at index 21, dtIndex(20).Group gives the group, say 2, and
                    ' that group's range is then read from dtGroup(1).
                    dtMente_Group_Proc_Entry = dtIndex(dtMente_Index_Start_Entry - 1).Group
                    dtMente_Group_Index_Start_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Start_Entry
                    dtMente_Group_Index_Ended_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Ended_Entry
                    dtMente_Group_Index_Make_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Use_Entry
                    ' The position within the group is the group entry of the page's first index.
                    ' This is why it is read from dtIndex and not from dtGroup.
                    dtMente_Group_Index_Proc_Entry = dtIndex(dtMente_Index_Start_Entry - 1).Group_Entry
                    dtMente_Group_Last_Entry = dtGroup_Last_Entry
                    ' The caption has three lines: the mode name, then current/last, then
                    ' index/count. In page mode at page 3 of 5 starting at index 21 of 87, it
                    ' reads Page, 3/5, 21/87. Any other mode value leaves the caption unchanged.
                    Select Case dtOption_Select_10
                        Case Is = 0		'ページ管理モード
                            Mente_Form_Button.Text = "Page" & vbCrLf &
                                                     dtMente_Page_Proc_Entry & "/" & dtMente_Page_Last_Entry & vbCrLf &
                                                     dtMente_Index_Start_Entry & "/" & dtMente_Index_Last_Entry
                        Case Is = 1		'グループ管理モード
                            Mente_Form_Button.Text = "Group" & vbCrLf &
                                                dtMente_Group_Proc_Entry & "/" & dtMente_Group_Last_Entry & vbCrLf &
                                                dtMente_Group_Index_Proc_Entry & "/" & dtMente_Group_Index_Make_Entry
                    End Select
                    ' Reopening uses the "O" request. Mente_Panel_Button_Change runs after the
                    ' forms are open, so the panel buttons match the new page.
                    dtMente_Form_Control_Reqest = "O" 'In	: メンテ：復帰要求中（ウェイクアップ）
                    Call Friend_Mente_Index_Form_Open()
                    Call Mente_Panel_Button_Change()
                End If
            End If
        End If
        ' Applies on every path, including the warnings and an unchanged page, so the form always
        ' ends up on top after the picker or a message.
        Me.TopMost = True
    End Sub
End Class
