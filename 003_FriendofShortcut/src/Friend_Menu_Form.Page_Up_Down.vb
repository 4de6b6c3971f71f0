' Pages the menu form's index display up or down, either one page at a time or by jumping to a
' page chosen in the Friend_Page_Form picker. A left click on the up or down button runs the
' one-page path. A right click, when extended paging is on, sets mode "F" and clicks the button,
' so the same Click handler runs the picker path instead. Both paths terminate the index form,
' change dtMenu_Page_Proc_Entry, reload the page's index and group fields from the shared dtPage,
' dtIndex and dtGroup tables, and reopen it through Friend_Menu_Index_Form_Open, which can also
' arm the index close timer. All state lives in shared fields, so each Click handler uses a guard
' flag and disables both buttons while a move runs.
Partial Public Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for the up button. dtMenu_Form_UP_Mode chooses between a one-page step and a
    ''' picker jump, and it is set back to "N" once the move finishes, so a plain click after a
    ''' right-click jump steps one page again. dfMenu_Form_KeyS_Mode is cleared on every click, even
    ''' one the guard below ignores.
    ''' </summary>
    Private Sub Friend_Menu_UP_Botton_Click(sender As Object, e As EventArgs) Handles Friend_Menu_UP_Botton.Click
        ' STATUS : Use

        '-----------------------------------------------------------------------------------
        '   VARIABLE INPUT Definition
        '           dtMenu_Form_Index_UP_Make        ='N' :
        '                                            ='Y' :
        '
        '           dfMenu_Form_Term_Timer_Mode      = ""     :
        '                                            = "STOP" :
        '
        '           dtMenu_Form_UP_Mode              ='F' :
        '                                            ='N' :
        '
        '           dtMenu_Form_Windows_Mode         = 1   :
        '
        'VARIABLE OUTPUT Definition.
        '           dtMenu_Form_UP_Mode
        '           dtMenu_Form_Index_UP_Make
        '           dtMenu_Form_Control_Reqest = 'O'   :
        '                                      = 'T'   :
        '           dtMenu_Page_Proc_Entry
        '           dtMenu_Index_Start_Entry
        '           dtMenu_Index_Ended_Entry
        '           dtMenu_Index_Make_Entry
        '           dtMenu_Group_Proc_Entry
        '           dtMenu_Group_Index_Proc_Entry
        '           dtMenu_Group_Index_Start_Entry
        '           dtMenu_Group_Index_Ended_Entry
        '           dtMenu_Group_Index_Make_Entry
        '           dfMenu_Form_Term_Timer_Mode = "  ":
        '           dcLog_Data
        '-----------------------------------------------------------------------------------
        '
        dfMenu_Form_KeyS_Mode = ""
        ' The "N"/"Y" flag is a re-entrancy guard. A click that arrives while an up move is still
        ' running falls through and does nothing, for example while the page picker's modal loop
        ' is handling messages. The flag returns to "N" only after the move below completes.
        If dtMenu_Form_Index_UP_Make = "N" Then
            '   ページ移動 開始     （多重処理 禁止）
            dtMenu_Form_Index_UP_Make = "Y"
            '   インデックス閉じるタイマー   　停止
            dfMenu_Form_Term_Timer_Mode = "STOP"
            '   上下ボタン     禁止
            Friend_Menu_UP_Botton.Enabled = False
            ' Both buttons are disabled, not only this one. The down side has its own guard flag,
            ' so this is what keeps a down click from starting while an up move runs.
            Friend_Menu_DOWN_Botton.Enabled = False
            '   ページ移動
            Select Case dtMenu_Form_UP_Mode
                '   ページ移動   （複数ページ）
                Case "F"
                    ' "F" is set only by the right-click handler. dfMenu_Form_Page_Mode is "YES"
                    ' only while the picker call runs and is cleared straight after it, so it
                    ' marks a picker jump in progress.
                    dfMenu_Form_Page_Mode = "YES"
                    Call Friend_Menu_Page_UP_Botton_Click_Proc()
                    dfMenu_Form_Page_Mode = ""
                '   ページ移動   （1ページのみ）
                Case "N"
                    ' A dtMenu_Form_UP_Mode value other than "F" or "N" matches neither case, so
                    ' no page moves. The buttons, mode, guard and timer mode are still reset
                    ' below.
                    Call Friend_Menu_UP_Botton_Click_Proc()
            End Select
            '   上下ボタン     ON
            Friend_Menu_UP_Botton.Enabled = True
            ' Re-enabling happens after both paths, including the early exits inside the procs
            ' that only show a warning popup.
            Friend_Menu_DOWN_Botton.Enabled = True
            '   ページ移動  （1ページのみ）
            dtMenu_Form_UP_Mode = "N"
            '   ページ移動 終了　（多重処理 禁止）
            dtMenu_Form_Index_UP_Make = "N"
            '   インデックス閉じるタイマー   　開始
            dfMenu_Form_Term_Timer_Mode = ""
            ' A log line is written only when dcProgram_Memory_Mode is 1. The text is padded with
            ' trailing spaces to a fixed width.
            If dcProgram_Memory_Mode = 1 Then
                dcLog_Data = "Menu Page Up Ended       "
                Call Friend_Module_Log_Sub_Memory_Data()
            End If
            ' TopMost is set again after every accepted click, whichever path ran.
            Me.TopMost = True
        End If
    End Sub
    ''' <summary>
    ''' Right-click shortcut to the page picker. MouseDown fires for any mouse button, but only the
    ''' right button is handled, and only when stExtended_Mode_Page_Up_Down is nonzero; with that
    ''' setting at 0, a right click does nothing here. A left click is left to the normal Click
    ''' event, where the mode is still "N".
    ''' </summary>
    Private Sub Friend_Menu_UP_Botton_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Menu_UP_Botton.MouseDown
        '-----------------------------------------------------------------------------------
        '   VARIABLE INPUT Definition
        '           stExtended_Mode_Page_Up_Down     = 0   :
        ' VARIABLE OUTPUT Definition.
        '           dtMenu_Form_UP_Mode              = 'F' :
        '-----------------------------------------------------------------------------------
        '
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            '
            Select Case stExtended_Mode_Page_Up_Down
                '   ページまとめて移動    あり
                Case Is <> 0
                    If Friend_Menu_UP_Botton.Enabled = True Then
                        dtMenu_Form_UP_Mode = "F"
                        ' The mode is set first because PerformClick raises Click at once.
                        ' Friend_Menu_UP_Botton_Click then runs with "F" already in place and
                        ' resets it to "N" when done.
                        Friend_Menu_UP_Botton.PerformClick()
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Moves the index display back exactly one page. It first sets the form position, then leaves
    ''' with a warning popup when option 110 is 1 or when no page exists. On the first page it only
    ''' warns and reopens the index form. Otherwise it terminates the index form, decrements the
    ''' page, and reloads the index and group fields for the new page before opening the form again.
    ''' </summary>
    Private Sub Friend_Menu_UP_Botton_Click_Proc()
        ' STATUS : Use

        '------------------------------------------------------------------------------
        '   VARIABLE INPUT Definition
        '           dtWindows_Location_Mode          = 1   :
        '           dtMenu_Page_Last_Entry
        '           dtMenu_Page_Proc_Entry
        '
        '   VARIABLE OUTPUT Definition.
        '           dtMenu_Form_Control_Reqest       = 'O' :
        '                                            = 'T' :
        '           dtMenu_Form_Index_Mode           = "Open"
        '           dtMenu_Page_Proc_Entry
        '           dtMenu_Index_Start_Entry
        '           dtMenu_Index_Ended_Entry
        '           dtMenu_Index_Make_Entry
        '           dtMenu_Group_Proc_Entry
        '           dtMenu_Group_Index_Proc_Entry
        '           dtMenu_Group_Index_Start_Entry
        '           dtMenu_Group_Index_Ended_Entry
        '           dtMenu_Group_Index_Make_Entry
        '           dtWindows_Location_Top
        '           dtWindows_Location_Left
        '           dfMenu_Form_Term_Timer_Mode = "  ":
        '           dcLog_Data
        '------------------------------------------------------------------------------
        '
        '   「座標」設定
        dtMenu_Form_Windows_Mode = 1
        ' The position is set before any check, so it is updated even when a check below aborts
        ' the move.
        Call Friend_Menu_Sub_Windows_Control()
        '
        '------------------------------------------------------------------------------
        '              試用期間中の制限チェック   （Database Control)
        '------------------------------------------------------------------------------
        If dtOption_Select_110 = 1 Then
            ' Popups are anchored at the button's height, given by the sum of the form Top, the
            ' panel Top and the button Top. For example, 200 + 40 + 15 = 255.
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_UP_Botton.Top
            ' Left is the form Left plus the panel width, for example 100 + 180 = 280. The width
            ' is fixed per message: 350, 300 or 250.
            dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W 試用期間中の制限によりご利用できません。"
            Call Friend_Menu_Short_Msg()
            dtMenu_Form_Index_DOWN_Make = "N"
            ' When option 110 is 1, the page does not change and the index form is neither
            ' terminated nor reopened.
            Exit Sub
        End If
        ' 登録されてない
        If dtMenu_Page_Last_Entry <= 0 Then
            '   ページ移動  （1ページのみ）
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_UP_Botton.Top
            dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのページ移動" & vbCrLf & "表示可能なインデックスが登録されてません。"
            Call Friend_Menu_Short_Msg()
            ' A dtMenu_Page_Last_Entry of 0 or less means there is no page to show, so the move
            ' stops after the warning and no dtPage entry is read.
            Exit Sub
        End If
        '   先頭ページを表示している
        If dtMenu_Page_Proc_Entry <= 1 Then
            ' Reached when dtMenu_Page_Proc_Entry is 1 or less, so there is no previous page. The
            ' index form is reopened without a Term call first, and the current page's values are
            ' left as they are.
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_UP_Botton.Top
            dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
            dtShort_Msg_Width = 250
            dtShort_Msg = "*W インデックスのページ移動" & vbCrLf & "先頭ページを表示しています。"
            Call Friend_Menu_Short_Msg()
            '   インデックスフォーム　制御 　(Database)   OPEN
            dtMenu_Form_Control_Reqest = "O"
            ' Each Open call in this file is preceded by request "O", and each Term call by "T".
            ' Keep that pairing when adding calls.
            Call Friend_Menu_Index_Form_Open()
            Me.TopMost = True
            Exit Sub
        End If
        '   インデックスフォーム　制御 　(Database)   TERM
        dtMenu_Form_Control_Reqest = "T"
        ' Term runs while the old page's values are still set. The page number and the index and
        ' group fields change only after it, and Open is called only after all of them are
        ' reloaded.
        Call Friend_Menu_Index_Form_Term()
        '   前ページ   利用可能ＯＫ
        '------------------------------------------------------------------------------
        '              前ページをセット 
        '------------------------------------------------------------------------------
        dtMenu_Page_Proc_Entry = dtMenu_Page_Proc_Entry - 1
        '
        '------------------------------------------------------------------------------
        '              前ページのインデックスをセット    （Load)         
        '------------------------------------------------------------------------------
        '   インデックス
        dtMenu_Index_Start_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Start_Entry
        ' Pages and index entries are numbered from 1, but the arrays are read from 0, hence the -
        ' 1. For example, on page 3 the step above makes dtMenu_Page_Proc_Entry 2, so dtPage(1)
        ' supplies the start, end and use entries. A start entry of 11 then reads dtIndex(10).
        dtMenu_Index_Ended_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Ended_Entry
        dtMenu_Index_Make_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Use_Entry
        '   グループ　開始
        dtMenu_Group_Proc_Entry = dtIndex(dtMenu_Index_Start_Entry - 1).Group
        ' The page's first index entry decides the group. Its Group number and its Group_Entry
        ' become the current group and group-index entry.
        dtMenu_Group_Index_Proc_Entry = dtIndex(dtMenu_Index_Start_Entry - 1).Group_Entry
        '   グループのインデックス
        dtMenu_Group_Index_Start_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Start_Entry
        ' Group numbers are also 1-based. For example, Group 2 reads dtGroup(1) for that group's
        ' index start, end and use entries.
        dtMenu_Group_Index_Ended_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Ended_Entry
        dtMenu_Group_Index_Make_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Use_Entry
        '   インデックスフォーム　制御 　(Database)   OPEN
        dtMenu_Form_Control_Reqest = "O"
        ' Reopens with the newly loaded page. When dtMenu_Form_Index_Make is "Make", this call
        ' also arms the close timer unless option 11 is 1.
        Call Friend_Menu_Index_Form_Open()
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Jumps upward to a page chosen in the Friend_Page_Form picker. It runs the same position,
    ''' option 110 and empty checks as the one-page path, but has no first-page check. Instead it
    ''' hands the picker direction "U", the current page and a screen position, then reads the
    ''' chosen page from dtPage_Return_Page_Entry.
    ''' </summary>
    Private Sub Friend_Menu_Page_UP_Botton_Click_Proc()
        ' STATUS : Use

        '------------------------------------------------------------------------------
        '   VARIABLE INPUT Definition
        '           dtMenu_Page_Last_Entry
        '           dtMenu_Form_Windows_Mode        = 1  :
        '           dtMenu_Page_Proc_Entry
        '           dtPage_Return_Page_Entry
        '
        '   VARIABLE OUTPUT Definition.
        '           dtPage_Call_Mode                = ""   : 
        '                                           = "U"  :
        '           dtPage_Call_Form_Page_Entry
        '           dtPage_Call_Form_Top
        '           dtPage_Call_Form_Left
        '           dtPage_Call_Form_Width
        '           dtMenu_Form_Control_Reqest      = "O"  : 
        '                                           = "T"  :
        '           dtMenu_Page_Proc_Entry
        '           dtMenu_Index_Start_Entry
        '           dtMenu_Index_Ended_Entry
        '           dtMenu_Index_Make_Entry
        '           dtMenu_Group_Proc_Entry
        '           dtMenu_Group_Index_Proc_Entry
        '           dtMenu_Group_Index_Start_Entry
        '           dtMenu_Group_Index_Ended_Entry
        '           dtMenu_Group_Index_Make_Entry
        '           dtMenu_Form_Index_Mode  
        '           dtWindows_Location_Top
        '           dtWindows_Location_Left
        '           dfMenu_Form_Term_Timer_Mode     = "  ":
        '           dcLog_Data
        '------------------------------------------------------------------------------
        '
        '------------------------------------------------------------------------------
        '       Set Form Top and Left Location
        '------------------------------------------------------------------------------
        dtMenu_Form_Windows_Mode = 1
        ' As in the one-page path, the position is set before the checks and stays set when one of
        ' them exits.
        Call Friend_Menu_Sub_Windows_Control()
        '
        '------------------------------------------------------------------------------
        '              試用期間中の制限チェック   （Database Control)
        '------------------------------------------------------------------------------
        If dtOption_Select_110 = 1 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_UP_Botton.Top
            dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W 試用期間中の制限によりご利用できません。"
            Call Friend_Menu_Short_Msg()
            dtMenu_Form_Index_DOWN_Make = "N"
            Exit Sub
        End If
        ' 登録されてない
        If dtMenu_Page_Last_Entry <= 0 Then
            '   ページ移動  （1ページのみ）
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_UP_Botton.Top
            dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのページ移動" & vbCrLf & "表示可能なインデックスが登録されてません。"
            Call Friend_Menu_Short_Msg()
            Exit Sub
        End If
        ' The dtPage_Call_ fields are all written before ShowDialog, so they are in place when the
        ' modal picker runs.
        dtPage_Call_Mode = "U"
        '   起動要因   Index
        dtPage_Call_Index = "I"
        '   現在の
        dtPage_Call_Form_Page_Entry = dtMenu_Page_Proc_Entry
        ' The picker is placed like the popups, beside the index panel at the button's height, and
        ' is given the button's width.
        dtPage_Call_Form_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_UP_Botton.Top
        dtPage_Call_Form_Left = Me.Left + Friend_Menu_Index_Panel.Width
        dtPage_Call_Form_Width = Friend_Menu_UP_Botton.Width
        '   ページ移動 (Form)　Show
        Friend_Page_Form.ShowDialog()
        ' ShowDialog blocks until the picker closes. The chosen page is held in the shared
        ' dtPage_Return_Page_Entry, so it can still be read after Dispose.
        Friend_Page_Form.Dispose()
        '
        '   変更されたページをセット　(Database)
        If dtPage_Return_Page_Entry <> dtPage_Call_Form_Page_Entry Then
            '   インデックスフォーム　制御 　(Database)   TERM
            dtMenu_Form_Control_Reqest = "T"
            ' Only a different page triggers the reload. If the returned page equals the one
            ' already shown, the index form is neither terminated nor reopened. For example,
            ' picking 7 from page 4 terminates the form, sets the page to 7 and reads dtPage(6).
            Call Friend_Menu_Index_Form_Term()
            ' The returned page is used as is. It must lie between 1 and dtMenu_Page_Last_Entry
            ' for the dtPage lookup below.
            dtMenu_Page_Proc_Entry = dtPage_Return_Page_Entry
            '------------------------------------------------------------------------------
            '              前ページのインデックスをセット    （Load)         
            '------------------------------------------------------------------------------
            '   インデックス
            dtMenu_Index_Start_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Start_Entry
            dtMenu_Index_Ended_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Ended_Entry
            dtMenu_Index_Make_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Use_Entry
            '   グループ　開始
            dtMenu_Group_Proc_Entry = dtIndex(dtMenu_Index_Start_Entry - 1).Group
            dtMenu_Group_Index_Proc_Entry = dtIndex(dtMenu_Index_Start_Entry - 1).Group_Entry
            '   グループのインデックス
            dtMenu_Group_Index_Start_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Start_Entry
            dtMenu_Group_Index_Ended_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Ended_Entry
            dtMenu_Group_Index_Make_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Use_Entry
            '   インデックスフォーム　制御 　(Database)   OPEN
            dtMenu_Form_Control_Reqest = "O"
            Call Friend_Menu_Index_Form_Open()
        End If
        ' TopMost is reapplied whether or not the page changed.
        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Mirrors the up handler for the down button, with its own guard dtMenu_Form_Index_DOWN_Make
    ''' and its own mode dtMenu_Form_DOWN_Mode. It also disables both buttons, so an up click cannot
    ''' start while a down move runs.
    ''' </summary>
    Private Sub Friend_Menu_DOWN_Botton_Click(sender As Object, e As EventArgs) Handles Friend_Menu_DOWN_Botton.Click
        ' STATUS : Use

        '-----------------------------------------------------------------------------------
        '   VARIABLE INPUT Definition
        '           dfMenu_Form_Index_DOWN_Make      ='N' :
        '                                            ='Y' :
        '           dfMenu_Form_Term_Timer_Mode      = ""     :
        '                                            = "STOP" :
        '
        '           dtMenu_Form_DOWN_Mode            ='F' :
        '                                            ='N' :
        '           dtMenu_Form_Windows_Mode         = 1   :
        '
        '   VARIABLE OUTPUT Definition.
        '           dtMenu_Form_DOWN_Mode               ='N' :
        '           dtMenu_Form_Index_DOWN_Make      ='N' :
        '           dtMenu_Form_Control_Reqest       = 'O'   :
        '                                            = 'T'   :
        '           dtMenu_Page_Proc_Entry
        '           dtMenu_Index_Start_Entry
        '           dtMenu_Index_Ended_Entry
        '           dtMenu_Index_Make_Entry
        '           dtMenu_Group_Proc_Entry
        '           dtMenu_Group_Index_Proc_Entry
        '           dtMenu_Group_Index_Start_Entry
        '           dtMenu_Group_Index_Ended_Entry
        '           dtMenu_Group_Index_Make_Entry
        '           dfMenu_Form_Term_Timer_Mode = "  ":
        '           dcLog_Data
        '-----------------------------------------------------------------------------------
        '
        dfMenu_Form_KeyS_Mode = ""
        ' Same re-entrancy guard as on the up side: a click during a running down move falls
        ' through and does nothing.
        If dtMenu_Form_Index_DOWN_Make = "N" Then
            '   ページ移動 開始     （多重処理 禁止）
            dtMenu_Form_Index_DOWN_Make = "Y"
            '   インデックス閉じるタイマー   　停止
            dfMenu_Form_Term_Timer_Mode = "STOP"
            '   上下ボタン     禁止
            Friend_Menu_UP_Botton.Enabled = False
            Friend_Menu_DOWN_Botton.Enabled = False
            '
            Select Case dtMenu_Form_DOWN_Mode
                '   ページ移動   （複数ページ）
                Case = "F"
                    dfMenu_Form_Page_Mode = "YES"
                    ' "F", set by a right click, opens the picker with dfMenu_Form_Page_Mode set
                    ' to "YES" only while it runs. "N" is the one-page step.
                    Call Friend_Menu_Page_DOWN_Botton_Click_Proc()
                    dfMenu_Form_Page_Mode = ""
                '   ページ移動   （1ページのみ）
                Case = "N"
                    Call Friend_Menu_DOWN_Botton_Click_Proc()
            End Select
            '
            Friend_Menu_UP_Botton.Enabled = True
            Friend_Menu_DOWN_Botton.Enabled = True
            ' The mode goes back to "N" so the next plain click steps one page, and the guard is
            ' released for the next down click.
            dtMenu_Form_DOWN_Mode = "N"
            dtMenu_Form_Index_DOWN_Make = "N"
            '   インデックス閉じるタイマー   　開始
            dfMenu_Form_Term_Timer_Mode = ""
            If dcProgram_Memory_Mode = 1 Then
                ' Logged only when dcProgram_Memory_Mode is 1, as for the up button.
                dcLog_Data = "Menu Page Down Ended     "
                Call Friend_Module_Log_Sub_Memory_Data()
            End If
            Me.TopMost = True
        End If
    End Sub
    ''' <summary>
    ''' Right-click counterpart for the down button. It acts only on the right button, only when
    ''' stExtended_Mode_Page_Up_Down is nonzero, and only when the button is enabled.
    ''' </summary>
    Private Sub Friend_Menu_DOWN_Botton_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Menu_DOWN_Botton.MouseDown
        '-----------------------------------------------------------------------------------
        '   VARIABLE INPUT Definition
        '           stExtended_Mode_Page_Up_Down     = 0   :
        ' VARIABLE OUTPUT Definition.
        '           dtMenu_Form_DOWN_Mode            = 'F' :
        '-----------------------------------------------------------------------------------
        '
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            '
            Select Case stExtended_Mode_Page_Up_Down
                '   ページまとめて移動    あり
                Case Is <> 0
                    If Friend_Menu_DOWN_Botton.Enabled = True Then
                        dtMenu_Form_DOWN_Mode = "F"
                        ' The mode is set first because PerformClick runs the Click handler at
                        ' once, which reads the mode and then resets it to "N".
                        Friend_Menu_DOWN_Botton.PerformClick()
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Moves the index display forward exactly one page, in the same order as the upward step:
    ''' position, option and empty checks, a last-page check, then Term, increment, reload and Open.
    ''' </summary>
    Private Sub Friend_Menu_DOWN_Botton_Click_Proc()
        'STATUS : Use

        '------------------------------------------------------------------------------
        '   VARIABLE INPUT Definition
        '           dtWindows_Location_Mode          = 1   :
        '           dtMenu_Page_Last_Entry
        '           dtMenu_Page_Proc_Entry
        '
        '   VARIABLE OUTPUT Definition.
        '           dtMenu_Form_Control_Reqest       = 'O' :
        '                                            = 'T' :
        '           dtMenu_Page_Proc_Entry
        '           dtMenu_Index_Start_Entry
        '           dtMenu_Index_Ended_Entry
        '           dtMenu_Index_Make_Entry
        '           dtMenu_Group_Proc_Entry
        '           dtMenu_Group_Index_Proc_Entry
        '           dtMenu_Group_Index_Start_Entry
        '           dtMenu_Group_Index_Ended_Entry
        '           dtMenu_Group_Index_Make_Entry
        '           dtWindows_Location_Top
        '           dtWindows_Location_Left
        '           dfMenu_Form_Term_Timer_Mode = "  ":
        '           dcLog_Data
        '------------------------------------------------------------------------------
        '
        '   「座標」設定
        dtMenu_Form_Windows_Mode = 1
        ' The position is set before the checks, so it changes even when the move is refused.
        Call Friend_Menu_Sub_Windows_Control()
        '
        '------------------------------------------------------------------------------
        '              試用期間中の制限チェック   （Database Control)
        '------------------------------------------------------------------------------
        If dtOption_Select_110 = 1 Then
            ' Here the popup is anchored at the down button's Top instead of the up button's.
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_DOWN_Botton.Top
            dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W 試用期間中の制限によりご利用できません。"
            Call Friend_Menu_Short_Msg()
            Exit Sub
        End If
        '   登録されてしない
        If dtMenu_Page_Last_Entry <= 0 Then
            '   ページ移動  （1ページのみ）
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_UP_Botton.Top
            dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのページ移動" & vbCrLf & "表示可能なインデックスが登録されてません。"
            Call Friend_Menu_Short_Msg()
            ' A dtMenu_Page_Last_Entry of 0 or less stops the move before any dtPage entry is
            ' read.
            Exit Sub
        End If
        '   最終ページを表示している
        If dtMenu_Page_Proc_Entry >= dtMenu_Page_Last_Entry Then
            ' Reached when the current page is already the last one, for example page 5 of 5. The
            ' page number is not changed, and the index form is reopened without Term.
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_DOWN_Botton.Top
            dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
            dtShort_Msg_Width = 250
            dtShort_Msg = "*W インデックスのページ移動" & vbCrLf & "最終ページを表示しています。"
            Call Friend_Menu_Short_Msg()
            '   インデックスフォーム　制御 　(Database)   OPEN
            dtMenu_Form_Control_Reqest = "O"
            Call Friend_Menu_Index_Form_Open()
            Me.TopMost = True
            Exit Sub
        End If
        '   インデックスフォーム　制御 　(Database)   TERM
        dtMenu_Form_Control_Reqest = "T"
        ' Term happens before the page number increases. The reload below needs the new number,
        ' and Open needs the reloaded fields.
        Call Friend_Menu_Index_Form_Term()
        '   次ページ   利用可能ＯＫ
        '------------------------------------------------------------------------------
        '              次ページをセット  
        '------------------------------------------------------------------------------
        dtMenu_Page_Proc_Entry = dtMenu_Page_Proc_Entry + 1
        '------------------------------------------------------------------------------
        '              次ページのインデックスをセット    （Load)         
        '------------------------------------------------------------------------------
        '   インデックス
        dtMenu_Index_Start_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Start_Entry
        ' After the increment, the same 1-based to 0-based rule applies. For example, on page 4 of
        ' 5 the page becomes 5 and dtPage(4) is read, and the dtIndex and dtGroup lookups follow
        ' with - 1 as well.
        dtMenu_Index_Ended_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Ended_Entry
        dtMenu_Index_Make_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Use_Entry
        '   グループ　開始
        dtMenu_Group_Proc_Entry = dtIndex(dtMenu_Index_Start_Entry - 1).Group
        dtMenu_Group_Index_Proc_Entry = dtIndex(dtMenu_Index_Start_Entry - 1).Group_Entry
        '   グループのインデックス
        dtMenu_Group_Index_Start_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Start_Entry
        dtMenu_Group_Index_Ended_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Ended_Entry
        dtMenu_Group_Index_Make_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Use_Entry
        '   インデックスフォーム　制御 　(Database)   OPEN
        dtMenu_Form_Control_Reqest = "O"
        ' Reopens with the new page's values, which can also arm the close timer.
        Call Friend_Menu_Index_Form_Open()
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Downward counterpart of the picker jump. It sets dtPage_Call_Mode to "D" and places the
    ''' picker beside the down button. When a different page comes back in dtPage_Return_Page_Entry,
    ''' it reloads that page's index and group fields between a Term and an Open. There is no
    ''' last-page check here; the page comes from the picker.
    ''' </summary>
    Private Sub Friend_Menu_Page_DOWN_Botton_Click_Proc()
        'STATUS : Use

        '------------------------------------------------------------------------------
        '   VARIABLE INPUT Definition
        '           dtMenu_Page_Last_Entry
        '           dtMenu_Form_Windows_Mode        = 1  :
        '           dtMenu_Page_Proc_Entry
        '               dtPage_Return_Page_Entry
        '
        '   VARIABLE OUTPUT Definition.
        '           dtPage_Call_Mode                = ""  : 
        '                                           = "D" :
        '           dtPage_Call_Form_Page_Entry
        '           dtPage_Call_Form_Top
        '           dtPage_Call_Form_Left
        '           dtPage_Call_Form_Width
        '           dtMenu_Form_Control_Reqest      = "O" : 
        '                                           = "T" :
        '           dtMenu_Page_Proc_Entry
        '           dtMenu_Index_Start_Entry
        '           dtMenu_Index_Ended_Entry
        '           dtMenu_Index_Make_Entry
        '           dtMenu_Group_Proc_Entry
        '           dtMenu_Group_Index_Proc_Entry
        '           dtMenu_Group_Index_Start_Entry
        '           dtMenu_Group_Index_Ended_Entry
        '           dtMenu_Group_Index_Make_Entry
        '           dtMenu_Form_Index_Mode            
        '           dtWindows_Location_Top
        '           dtWindows_Location_Left
        '           dfMenu_Form_Term_Timer_Mode     = "  ":
        '           dcLog_Data
        '------------------------------------------------------------------------------
        '
        '------------------------------------------------------------------------------
        '       Set Form Top and Left Location
        '------------------------------------------------------------------------------
        dtMenu_Form_Windows_Mode = 1
        ' As elsewhere, the position is set first and stays set if a check below exits.
        Call Friend_Menu_Sub_Windows_Control()
        '
        '------------------------------------------------------------------------------
        '              試用期間中の制限チェック   （Database Control)
        '------------------------------------------------------------------------------
        If dtOption_Select_110 = 1 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_DOWN_Botton.Top
            dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W 試用期間中の制限によりご利用できません。"
            Call Friend_Menu_Short_Msg()
            Exit Sub
        End If
        ' 登録されてない
        If dtMenu_Page_Last_Entry <= 0 Then
            '   ページ移動  （1ページのみ）
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_UP_Botton.Top
            dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのページ移動" & vbCrLf & "表示可能なインデックスが登録されてません。"
            Call Friend_Menu_Short_Msg()
            Exit Sub
        End If
        ' Direction "D" and origin "I" go to the picker through shared fields, together with the
        ' current page, position and width.
        dtPage_Call_Mode = "D"
        '   起動要因   Index
        dtPage_Call_Index = "I"
        '   現在の
        dtPage_Call_Form_Page_Entry = dtMenu_Page_Proc_Entry
        dtPage_Call_Form_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_DOWN_Botton.Top
        dtPage_Call_Form_Left = Me.Left + Friend_Menu_Index_Panel.Width
        dtPage_Call_Form_Width = Friend_Menu_UP_Botton.Width
        '   ページ移動 (Form)　Show
        Friend_Page_Form.ShowDialog()
        ' The chosen page is read from the shared return field after the picker has been disposed.
        Friend_Page_Form.Dispose()
        '
        '   変更されたページをセット　(Database)
        If dtPage_Return_Page_Entry <> dtPage_Call_Form_Page_Entry Then
            '   インデックスフォーム　制御 　(Database)   TERM
            dtMenu_Form_Control_Reqest = "T"
            ' Only a changed page terminates and reloads. Picking the current page leaves the
            ' index form untouched.
            Call Friend_Menu_Index_Form_Term()
            dtMenu_Page_Proc_Entry = dtPage_Return_Page_Entry
            '------------------------------------------------------------------------------
            '              選択ページのインデックスをセット    （Load)         
            '------------------------------------------------------------------------------
            '   インデックス
            dtMenu_Index_Start_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Start_Entry
            ' For example, picking page 2 from page 5 sets the page to 2 and reads dtPage(1). A
            ' start entry of 6 then reads dtIndex(5), and that entry's group selects dtGroup(Group
            ' - 1).
            dtMenu_Index_Ended_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Ended_Entry
            dtMenu_Index_Make_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Use_Entry
            '   グループ　開始
            dtMenu_Group_Proc_Entry = dtIndex(dtMenu_Index_Start_Entry - 1).Group
            dtMenu_Group_Index_Proc_Entry = dtIndex(dtMenu_Index_Start_Entry - 1).Group_Entry
            '   グループのインデックス
            dtMenu_Group_Index_Start_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Start_Entry
            dtMenu_Group_Index_Ended_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Ended_Entry
            dtMenu_Group_Index_Make_Entry = dtGroup(dtMenu_Group_Proc_Entry - 1).Index_Use_Entry
            '   インデックスフォーム　制御 　(Database)   OPEN
            dtMenu_Form_Control_Reqest = "O"
            Call Friend_Menu_Index_Form_Open()
        End If
        ' TopMost is reapplied whether or not the page changed.
        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Opens the index form for the currently loaded values and, depending on option 11, arms the
    ''' timer that closes it. Nothing happens unless dtMenu_Form_Index_Make is "Make"; in that case
    ''' dtMenu_Form_Index_Mode is not set to "Open" and the timer is not touched.
    ''' </summary>
    Private Sub Friend_Menu_Index_Form_Open()
        ' STATUS : Use

        '-----------------------------------------------------------------------------------
        '   VARIABLE INPUT Definition
        '           dtMenu_Form_Index_Make  ="Make" :
        '           dtOption_Select_11               = 1   :
        '
        '   VARIABLE OUTPUT Definition.
        '           dtMenu_Form_Index_Mode          ="Open":
        '           dfMenu_Form_Menu_Close_Time
        '           Friend_Index_Close_Timer.Interval      (Timer) 
        '           Friend_Index_Close_Timer.Enabled = True  (Timer)   
        '-----------------------------------------------------------------------------------
        '
        If dtMenu_Form_Index_Make = "Make" Then
            '
            Call Friend_Menu_Index_Form_Open_Sub()
            '
            '   状態  Open
            dtMenu_Form_Index_Mode = "Open"
            ' インデックス閉じるタイマー   オプション設定
            Select Case dtOption_Select_11
                ' When option 11 is 1, the close timer is left as it is, neither reset nor
                ' enabled.
                Case = 1
                Case Else
                    ' Otherwise dfMenu_Form_Menu_Close_Time is reset to 0 and the timer is armed
                    ' for dtOption_Select_40 seconds, converted to milliseconds, so 5 gives 5000.
                    ' dtOption_Select_40 must be at least 1, because a Windows Forms Timer throws
                    ' ArgumentOutOfRangeException for an Interval below 1.
                    dfMenu_Form_Menu_Close_Time = 0
                    Friend_Index_Close_Timer.Interval = dtOption_Select_40 * 1000
                    Friend_Index_Close_Timer.Enabled = True
            End Select
        End If
    End Sub
End Class
