' Initialises the menu form, builds the page and group index state and turns Alt-key combinations
' into the same actions as the form's buttons. Load sets the colours, runs the shared index
' routines and copies their page, index and group counters into the dtMenu_* globals. It then
' reports the position in a short message, may open the index form, and starts the term timer.
' While dfMenu_Form_Mode is "SERVISE", KeyDown dispatches to button clicks or to the keyboard
' shortcut mode. That mode keeps its state in dfMenu_Form_KeyS_* flags: Main "S" marks it active,
' and Sub moves from "C" (starting) to "O" (ready), with "D" while a selection moves.
Partial Public Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    Private Sub Friend_Menu_Form_Load( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load

        Dim dlDate_Time As Date

        dlDate_Time = Date.Now()

        ' Marks the menu as the form being processed before the shared index routines below run.
        dtIndex_Form_Proc_Mode = "Menu"

        Me.Top = 2
        Me.TopMost = False
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The height is derived from the shared maximum window height, so the form's layout
        ' follows that global.
        dfMenu_Form_Height = dcWindows_Max_Height - 4

        ' Window control runs twice: with mode 0 before the index data exists, and with mode 1
        ' once Friend_Menu_Index_Data_Make has filled the page and group counters.
        dtMenu_Form_Windows_Mode = 0
        Call Friend_Menu_Sub_Windows_Control()
        Call Friend_Menu_Sub_Color_SetUp()

        dfMenu_Form_Mode = "SERVISE"

        dtIndex_Form_Proc_Mode = "Menu"
        dtMenu_Group_Proc_Entry = 0
        ' The copy must come before Friend_Menu_Index_Data_Make, which reads the dtPage, dtIndex
        ' and dtGroup arrays built from it.
        Call Friend_Module_Proc_Index_Copy()
        Call Friend_Menu_Index_Data_Make()
        dtMenu_Form_Windows_Mode = 1
        Call Friend_Menu_Sub_Windows_Control()

        ' The status message sits level with the form's top, just past its right edge. The Short
        ' conversion throws OverflowException if a coordinate is beyond the Short range.
        dtShort_Msg_Top = System.Convert.ToInt16(MyBase.Top)
        dtShort_Msg_Left = System.Convert.ToInt16(MyBase.Left + MyBase.Width)
        dtShort_Msg_Width = 300
        ' Option 10 chooses which position is reported: 0 gives page and index counters, 1 gives
        ' group and group-index counters. Any other value leaves dtShort_Msg unchanged from
        ' before.
        Select Case dtOption_Select_10
            Case 0
                dtShort_Msg = "[ページ管理モード]" _
                & ControlChars.CrLf & "Page ( " & CType(dtMenu_Page_Proc_Entry, String) _
                & " / " & dtMenu_Page_Last_Entry & " ) Index ( " & CType(dtMenu_Index_Start_Entry, String) _
                & " / " & dtMenu_Index_Last_Entry & " )"
            Case 1
                dtShort_Msg = "[グループ管理モード]" _
                & ControlChars.CrLf & "Group ( " & CType(dtMenu_Group_Proc_Entry, String) _
                & " / " & CType(dtMenu_Group_Last_Entry, String) _
                & " ) Index ( " & CType(dtMenu_Group_Index_Proc_Entry, String) _
                & " / " & CType(dtMenu_Group_Index_Make_Entry, String) & " )"
        End Select
        dtTool_Msg_Request = "L"
        Call Friend_Menu_Short_Msg()

        ' Option 03 set to 2 opens the index form automatically, but only when at least one page
        ' exists. Otherwise a warning appears beside the index button. Values 0 and anything else
        ' do nothing here.
        Select Case dtOption_Select_03
            Case 0
            Case 2
                If dtMenu_Page_Last_Entry > 0 Then
                    dtMenu_Form_Control_Reqest = "O"
                    Call Friend_Menu_Index_Form_Open()
                Else
                    ' The warning is placed at the index button's screen height, found by adding
                    ' the form, panel and button offsets.
                    dtShort_Msg_Top = CType(MyBase.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top, Short)
                    dtShort_Msg_Left = CType(Me.Left + Me.Width, Short)
                    dtShort_Msg_Width = 350
                    dtShort_Msg = "*W インデックスの表示" _
                    & ControlChars.CrLf & "有効なインデックスが登録されてません。"
                    Call Friend_Menu_Short_Msg()
                End If
        End Select

        ' Both options are in seconds and are converted to milliseconds. A Windows Forms timer
        ' rejects an interval below 1, so these options must be at least 1.
        Friend_Index_Term_Timer.Interval = dtOption_Select_42 * 1000
        Friend_Index_Term_Timer.Enabled = False

        Friend_Index_Close_Timer.Interval = dtOption_Select_40 * 1000
        Friend_Index_Close_Timer.Enabled = False

        ' Only the term timer is started here. The close timer stays disabled until other code
        ' enables it, and TopMost is set only now, after loading has finished.
        dtMenu_Form_Index_Mode = "Term"
        Friend_Index_Term_Timer.Enabled = True
        Me.TopMost = True

        ' A pending quit request from earlier processing brings up the quit form as soon as the
        ' menu has loaded.
        If dfMenu_Form_Quit_Mode = "QUIT" Then
            Friend_Quit_Form.Show()
        End If

        If dcProgram_Memory_Mode = 1 Then
            dcLog_Data = "Menu Form Initilaize Ended"
            Call Friend_Module_Log_Sub_Memory_Data()
        End If

        ' Clearing these flags leaves the keyboard handlers idle, so Friend_Menu_Key_Mode_Start
        ' will treat its next call as switching the mode on.
        dfMenu_Form_Left_Mode = ""
        dfMenu_Form_KeyS_Mode = ""
        dfMenu_Form_Page_Mode = ""
        dfMenu_Form_Term_Timer_Mode = ""

    End Sub

    ''' <summary>
    ''' Shows a message through the shared short-message form. The dtShort_Msg_* globals must
    ''' already hold its text and position, and the call tags the menu as the caller.
    ''' </summary>
    Private Sub Friend_Menu_Short_Msg()

        dtShort_Msg_Call_Proc = "Menu"
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        ' TopMost is set again after the message form has been shown, so the menu stays above
        ' other windows.
        Me.TopMost = True

    End Sub

    Public Sub Friend_Menu_TopMost_Proc()
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Applies the option colours: the form and index panel get the form colours, and every menu
    ''' button gets the button colours.
    ''' </summary>
    Private Sub Friend_Menu_Sub_Color_SetUp()
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font

        With Friend_Menu_Index_Panel
            .BackColor = dtOption_Color_Form_Color
            .ForeColor = dtOption_Color_Form_Font
        End With

        With Friend_Menu_Button
            .BackColor = dtOption_Color_Menu_Button
            .ForeColor = dtOption_Color_Menu_Button_Font
        End With
        With Friend_Menu_Index_Botton
            .BackColor = dtOption_Color_Menu_Button
            .ForeColor = dtOption_Color_Menu_Button_Font
        End With
        With Friend_Menu_Mode_Button
            .BackColor = dtOption_Color_Menu_Button
            .ForeColor = dtOption_Color_Menu_Button_Font
        End With
        With Friend_Menu_Mente_Button
            .BackColor = dtOption_Color_Menu_Button
            .ForeColor = dtOption_Color_Menu_Button_Font
        End With
        With Friend_Menu_UP_Botton
            .BackColor = dtOption_Color_Menu_Button
            .ForeColor = dtOption_Color_Menu_Button_Font
        End With
        With Friend_Menu_DOWN_Botton
            .BackColor = dtOption_Color_Menu_Button
            .ForeColor = dtOption_Color_Menu_Button_Font
        End With
        With Eriend_Menu_Option_Button
            .BackColor = dtOption_Color_Menu_Button
            .ForeColor = dtOption_Color_Menu_Button_Font
        End With
        With Friend_Menu_Help_Button
            .BackColor = dtOption_Color_Menu_Button
            .ForeColor = dtOption_Color_Menu_Button_Font
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the groups and then the pages, and copies their counters into the menu's globals.
    ''' When no page exists, every position resets to 0 and only the two Max values are kept.
    ''' </summary>
    Private Sub Friend_Menu_Index_Data_Make()

        Call Friend_Module_Index_Page.Friend_Module_Index_Group()
        Call Friend_Module_Index_Page.Friend_Module_Index_Page()

        ' The page count decides the branch: more than zero sets the "Make" state, otherwise the
        ' "Init" state.
        dtMenu_Page_Last_Entry = dtPage_Last_Entry

        If dtMenu_Page_Last_Entry > 0 Then
            dtMenu_Form_Index_Make = "Make"

            ' Keeps the current page within 1 to the last page. For example, with 4 pages a stored
            ' page of 7 becomes 4, and 0 becomes 1.
            If dtMenu_Page_Proc_Entry < 1 Then
                dtMenu_Page_Proc_Entry = 1
            ElseIf dtMenu_Page_Proc_Entry > dtMenu_Page_Last_Entry Then
                dtMenu_Page_Proc_Entry = dtMenu_Page_Last_Entry
            End If

            dtMenu_Page_Max_Entry = dtPage_Max_Entry

            dtMenu_Index_Last_Entry = dtIndex_Last_Entry
            ' The arrays are zero-based and the entry numbers one-based, so page 3 is read from
            ' dtPage(2).
            dtMenu_Index_Start_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Start_Entry
            dtMenu_Index_Ended_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Ended_Entry
            dtMenu_Index_Make_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Use_Entry

            ' The current group is the group of the page's first index entry, so the group
            ' counters follow the page selection.
            dtMenu_Group_Proc_Entry = dtIndex(dtMenu_Index_Start_Entry - 1).Group
            dtMenu_Group_Index_Proc_Entry = dtIndex(dtMenu_Index_Start_Entry - 1).Group_Entry
            dtMenu_Group_Index_Start_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Start_Entry
            dtMenu_Group_Index_Ended_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Ended_Entry
            dtMenu_Group_Index_Make_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Use_Entry
            dtMenu_Group_Last_Entry = dtGroup_Last_Entry
            dtMenu_Group_Max_Entry = dtGroup_Max_Entry
        Else
            ' "Init" with all zeros lets later code, such as Friend_Menu_Key_Mode_Start, recognise
            ' that no index exists.
            dtMenu_Form_Index_Make = "Init"

            dtMenu_Page_Proc_Entry = 0
            dtMenu_Page_Last_Entry = 0
            dtMenu_Page_Max_Entry = dtPage_Max_Entry

            dtMenu_Index_Last_Entry = 0
            dtMenu_Index_Start_Entry = 0
            dtMenu_Index_Ended_Entry = 0
            dtMenu_Index_Make_Entry = 0

            dtMenu_Group_Proc_Entry = 0
            dtMenu_Group_Index_Proc_Entry = 0
            dtMenu_Group_Index_Start_Entry = 0
            dtMenu_Group_Index_Ended_Entry = 0
            dtMenu_Group_Index_Make_Entry = 0
            dtMenu_Group_Last_Entry = 0
            dtMenu_Group_Max_Entry = dtGroup_Max_Entry

        End If

    End Sub

    ''' <summary>
    ''' Clicking the form body closes the index form, then applies window mode 5.
    ''' </summary>
    Private Sub Friend_Menu_Form_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

        dtMenu_Form_Control_Reqest = "T"
        Call Friend_Menu_Index_Form_Term()
        dtMenu_Form_Windows_Mode = 5
        Call Friend_Menu_Sub_Windows_Control()

    End Sub

    ''' <summary>
    ''' Keys are handled only while the form is in "SERVISE" mode, so they are ignored during other
    ''' processing.
    ''' </summary>
    Private Sub Friend_Main_Form_KeyDown( _
    ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown

        If dfMenu_Form_Mode = "SERVISE" Then

            Dim ds As Short

            Select Case e.KeyCode
                ' With Alt held, e.Alt is True, which converts to -1 with all bits set, so "And"
                ' leaves the key code unchanged. Without Alt every case value becomes 0, so no
                ' real key matches.
                Case Keys.F1 And e.Alt
                    dtMenu_Form_Windows_Mode = 1
                    Call Friend_Menu_Sub_Windows_Control()

                Case Keys.D1 And e.Alt
                    If Friend_Menu_Button.Enabled Then
                        dfMenu_Form_KeyS_Mode = "YES"
                        Friend_Menu_Button.PerformClick()
                    End If

                Case Keys.D2 And e.Alt
                    If Friend_Menu_Index_Botton.Enabled Then
                        Friend_Menu_Index_Botton.PerformClick()
                    End If

                Case Keys.D3 And e.Alt
                    If Friend_Menu_Mode_Button.Enabled Then
                        dfMenu_Form_KeyS_Mode = "YES"
                        Friend_Menu_Mode_Button.PerformClick()
                    End If

                Case Keys.D4 And e.Alt
                    If Friend_Menu_UP_Botton.Enabled Then
                        Friend_Menu_UP_Botton.PerformClick()
                    End If

                Case Keys.D5 And e.Alt
                    If Friend_Menu_DOWN_Botton.Enabled Then
                        Friend_Menu_DOWN_Botton.PerformClick()
                    End If

                ' Alt+A performs the menu button's drag-and-drop action directly. Disabling the
                ' button for the whole sequence blocks a second start until it returns.
                Case Keys.A And e.Alt
                    If Friend_Menu_Button.Enabled Then
                        ' The index form is closed and window mode 1 applied first, so the
                        ' drag-and-drop mode starts from the plain menu.
                        Friend_Menu_Button.Enabled = False

                        dtMenu_Form_Control_Reqest = "T"
                        Call Friend_Menu_Index_Form_Term()
                        dtMenu_Form_Windows_Mode = 1
                        Call Friend_Menu_Sub_Windows_Control()

                        ' Both flags are set only for the length of the drag-and-drop call and
                        ' cleared afterwards.
                        dfMenu_Form_Left_Mode = "YES"
                        dfMenu_Form_Term_Timer_Mode = "STOP"

                        'マウスダブルクリック動作にすり替える
                        Call Friend_Menu_Drag_Drop_Mode()

                        dfMenu_Form_Left_Mode = ""
                        dfMenu_Form_Term_Timer_Mode = ""

                        Friend_Menu_Button.Enabled = True

                    End If

                Case Keys.H And e.Alt
                    If Friend_Menu_Help_Button.Enabled Then
                        dfMenu_Form_KeyS_Mode = "YES"
                        Friend_Menu_Help_Button.PerformClick()
                    End If

                Case Keys.I And e.Alt
                    ' The extended-mode setting is a Short, so any nonzero value enables the
                    ' shortcut mode and 0 disables it.
                    ds = stExtended_Mode_Index_Select
                    If ds Then
                        Call Friend_Menu_Key_Mode_Start()

                    End If

                Case Keys.Right And e.Alt
                    ds = stExtended_Mode_Index_Select
                    If ds Then
                        Call Friend_Menu_Key_Mode_Start()

                    End If

                ' Alt+Left leaves the shortcut mode: it clears the flags and asks for the index
                ' form to close.
                Case Keys.Left And e.Alt
                    dfMenu_Form_KeyS_Mode = ""
                    dfMenu_Form_Term_Timer_Mode = ""

                    dtMenu_Form_Control_Reqest = "T"
                    Call Friend_Menu_Index_Form_Term()

                Case Keys.Up And e.Alt
                    Call Friend_Menu_Key_Mode_Selec_Up()

                Case Keys.Down And e.Alt
                    Call Friend_Menu_Key_Mode_Selec_Down()

                Case Keys.Enter And e.Alt
                    ds = stExtended_Mode_Index_Select
                    If ds Then
                        Call Friend_Menu_Key_Mode_Enter()

                    End If
                    dfMenu_Form_KeyS_Mode = ""

                ' With the setting at 0, the up button is clicked in "N" mode whatever its Enabled
                ' state. Otherwise the click happens in "F" mode, and only while the button is
                ' enabled.
                Case Keys.PageUp And e.Alt
                    dfMenu_Form_KeyS_Mode = ""
                    ds = stExtended_Mode_Page_Up_Down
                    If ds = 0 Then
                        dtMenu_Form_UP_Mode = "N"
                        Friend_Menu_UP_Botton.PerformClick()
                    Else
                        If Friend_Menu_UP_Botton.Enabled Then
                            dtMenu_Form_UP_Mode = "F"
                            Friend_Menu_UP_Botton.PerformClick()
                        End If
                    End If


                ' Mirrors Alt+PageUp for the down button, except that the shortcut flag is left
                ' unchanged here.
                Case Keys.PageDown And e.Alt
                    ds = stExtended_Mode_Page_Up_Down
                    If ds = 0 Then
                        dtMenu_Form_DOWN_Mode = "N"
                        Friend_Menu_DOWN_Botton.PerformClick()
                    Else
                        If Friend_Menu_DOWN_Botton.Enabled Then
                            dtMenu_Form_DOWN_Mode = "F"
                            Friend_Menu_DOWN_Botton.PerformClick()
                        End If
                    End If


                Case Keys.M And e.Alt
                    Friend_Menu_Mente_Button.PerformClick()

                Case Keys.O And e.Alt
                    dfMenu_Form_KeyS_Mode = "YES"
                    Eriend_Menu_Option_Button.PerformClick()

                Case Keys.Q And e.Alt
                    dfMenu_Form_KeyS_Mode = ""
                    Call Friend_Menu_Quit_Proc()

                ' Alt+R is accepted but triggers no action.
                Case Keys.R And e.Alt

                Case Keys.T And e.Alt
                    Call Friend_Menu_Close_Click_Proc()


                Case Keys.W And e.Alt
                    dfMenu_Form_KeyS_Mode = ""

                    dtMenu_Form_Control_Reqest = "T"
                    Call Friend_Menu_Index_Form_Term()


                    dtMenu_Form_Windows_Mode = 5
                    Call Friend_Menu_Sub_Windows_Control()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Switches the index shortcut mode on or off and selects the first launchable entry on the
    ''' current page. A page count of 0 or below only shows a warning.
    ''' </summary>
    Private Sub Friend_Menu_Key_Mode_Start()

        If dtMenu_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = CType(MyBase.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top, Short)
            dtShort_Msg_Left = CType(MyBase.Left + MyBase.Width, Short)
            dtShort_Msg_Width = 400
            dtShort_Msg = "*W インデックスのショートカットモード" _
            & ControlChars.CrLf & "有効なインデックスがありません。"
            Call Friend_Menu_Short_Msg()

        Else
            Dim ds As Short
            Dim ds1 As Short

            ' Acts as a toggle: a call while the mode is already on switches it off and returns
            ' before anything else runs.
            If dfMenu_Form_KeyS_Mode = "" Then
                dfMenu_Form_KeyS_Mode = "YES"
            Else
                dfMenu_Form_KeyS_Mode = ""
                Exit Sub
            End If

            ' Sub state "C" marks the switch as still in progress, so a move key pressed now only
            ' gets a warning. Term-timer handling is stopped for the duration.
            dfMenu_Form_KeyS_Mode_Main = "S"
            dfMenu_Form_KeyS_Mode_Sub = "C"
            dfMenu_Form_Term_Timer_Mode = "STOP"

            dfMenu_Form_KeyS_Proc_Entry = 0
            dfMenu_Form_KeyS_Button_Entry = 0
            ds = dtMenu_Index_Start_Entry
            ds1 = dtMenu_Index_Ended_Entry

            ' Finds the first entry with status "A" on the page and counts its button position.
            ' For example, with entries 11 to 20 where only 13 onwards have "A", the proc entry
            ' becomes 13 and the button count becomes 3.
            dfMenu_Form_KeyS_Proc_Entry = ds
            Do Until dfMenu_Form_KeyS_Proc_Entry > ds1
                dfMenu_Form_KeyS_Button_Entry = dfMenu_Form_KeyS_Button_Entry + 1
                If dtIndex(dfMenu_Form_KeyS_Proc_Entry - 1).Status = "A" Then
                    Exit Do

                End If
                dfMenu_Form_KeyS_Proc_Entry = dfMenu_Form_KeyS_Proc_Entry + 1
            Loop

            ' If no entry has status "A", the loop ends one past the page's last entry. The mode
            ' is then fully reset, so the next call starts it afresh.
            If dfMenu_Form_KeyS_Proc_Entry > dtMenu_Index_Ended_Entry Then
                dtShort_Msg_Top = CType(MyBase.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top, Short)
                dtShort_Msg_Left = CType(MyBase.Left + MyBase.Width, Short)
                dtShort_Msg_Width = 400
                dtShort_Msg = "*W インデックスのショートカットモード" _
                & ControlChars.CrLf & "起動可能なインデックスがありません。"
                Call Friend_Menu_Short_Msg()

                dfMenu_Form_KeyS_Mode_Main = "N"
                dfMenu_Form_KeyS_Mode_Sub = "N"

                dfMenu_Form_Term_Timer_Mode = ""
                dfMenu_Form_KeyS_Mode = ""
                Exit Sub

            Else

                ' The message names the start point as page and entry, for example "2 - 13".
                dtShort_Msg_Top = CType(MyBase.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top, Short)
                dtShort_Msg_Left = CType(MyBase.Left + MyBase.Width, Short)
                dtShort_Msg_Width = 400
                dtShort_Msg = "*I インデックスのショートカットモード" _
                & ControlChars.CrLf & CType(dtMenu_Page_Proc_Entry, String) _
                & " - " & CType(dfMenu_Form_KeyS_Proc_Entry, String) & " から開始します。"
                Call Friend_Menu_Short_Msg()

                dtMenu_Form_Windows_Mode = 1
                Call Friend_Menu_Sub_Windows_Control()

                ' The index form has to be open before request "S" can select the entry within it.
                dtMenu_Form_Control_Reqest = "O"
                Call Friend_Menu_Index_Form_Open()


                dtMenu_Form_Control_Reqest = "S"
                Call Friend_Menu_Key_Mode_Proc()

                Me.TopMost = True
                ' Sub state "O" tells the move handlers that selection is ready.
                dfMenu_Form_KeyS_Mode_Sub = "O"
                Exit Sub

            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves the shortcut selection back by exactly one entry on the current page. It does not
    ''' check the status of the entry it moves to.
    ''' </summary>
    Private Sub Friend_Menu_Key_Mode_Selec_Up()

        ' Warns and stops if the shortcut mode has not been started.
        If dfMenu_Form_KeyS_Mode <> "YES" Then
            dtShort_Msg_Top = CType(MyBase.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top, Short)
            dtShort_Msg_Left = CType(MyBase.Left + Me.Width, Short)
            dtShort_Msg_Width = 400
            dtShort_Msg = "*W インデックスのショートカットモード" _
            & ControlChars.CrLf & "ショートカットモードの初期設定が実施されてません。"
            Call Friend_Menu_Short_Msg()
            Exit Sub
        End If

        ' Nothing happens unless the main state is "S". States "C" and "D" only produce a busy
        ' warning.
        Select Case dfMenu_Form_KeyS_Mode_Main
            Case "S"
                Select Case dfMenu_Form_KeyS_Mode_Sub
                    Case "C"
                        dtShort_Msg_Top = CType(MyBase.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top, Short)
                        dtShort_Msg_Left = CType(MyBase.Left + Me.Width, Short)
                        dtShort_Msg_Width = 400
                        dtShort_Msg = "*W インデックスのショートカットモード" _
                        & ControlChars.CrLf & "ショートカットモードへの切替中です。"
                        Call Friend_Menu_Short_Msg()

                    Case "O"
                        ' The previous button position is computed first, but it is only applied
                        ' if the move goes ahead.
                        dfMenu_Form_KeyS_Select_Entry = dfMenu_Form_KeyS_Button_Entry - 1

                        ' The page's first entry is the lower bound, so moving up from it only
                        ' shows a notice.
                        If dfMenu_Form_KeyS_Proc_Entry <= dtMenu_Index_Start_Entry Then
                            dtShort_Msg_Top = CType(MyBase.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top, Short)
                            dtShort_Msg_Left = CType(MyBase.Left + MyBase.Width, Short)
                            dtShort_Msg_Width = 400
                            dtShort_Msg = "*I インデックスのショートカットモード" _
                            & ControlChars.CrLf & "ページの先頭エントリです。"
                            Call Friend_Menu_Short_Msg()

                        Else
                            ' Sub state "D" covers the move, so a key press during it is refused.
                            dfMenu_Form_KeyS_Mode_Sub = "D"

                            ' Request "R" releases the current entry before the counters move, and
                            ' request "S" then selects the new entry. Swapping this order would
                            ' affect the new entry instead of the old one.
                            dtMenu_Form_Control_Reqest = "R"
                            Call Friend_Menu_Key_Mode_Proc()

                            dfMenu_Form_KeyS_Button_Entry = dfMenu_Form_KeyS_Select_Entry
                            ' Proc entry and button position both go down by one, so they stay
                            ' matched.
                            dfMenu_Form_KeyS_Proc_Entry = dfMenu_Form_KeyS_Proc_Entry - 1

                            dtMenu_Form_Control_Reqest = "S"
                            Call Friend_Menu_Key_Mode_Proc()

                        End If

                        Me.TopMost = True
                        dfMenu_Form_KeyS_Mode_Sub = "O"
                        Exit Sub

                    ' A move is already in progress, so this key press only gets a warning and the
                    ' state is left as it is.
                    Case "D"

                        dtShort_Msg_Top = CType(MyBase.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top, Short)
                        dtShort_Msg_Left = CType(MyBase.Left + MyBase.Width, Short)
                        dtShort_Msg_Width = 400
                        dtShort_Msg = "*W インデックスのショートカットモード" _
                        & ControlChars.CrLf & "ショートカットモードへの処理中です。"
                        Call Friend_Menu_Short_Msg()

                End Select

        End Select

    End Sub

End Class
