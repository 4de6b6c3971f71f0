' Handles the paging, delete and undo buttons of the maintenance panel. They share module-level
' state: the dtPage, dtGroup and dtIndex tables, the current-position counters and the dtShort_Msg
' fields. Each action checks its guards first. When a guard fails, it fills the message position,
' width and text, calls Friend_Mente_Short_Msg and exits. A page change or status change closes
' the index form with Friend_Mente_Index_Form_Term and reopens it with
' Friend_Mente_Index_Form_Open, setting dtMente_Form_Control_Reqest to T and O before the matching
' call. A right press on the down button passes through the Click handler with the F mode flag and
' opens a page picker instead of stepping one page.
Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

    '****************************************************
    '*    Mente_Page_UP_Button 前頁表示
    '****************************************************
    Private Sub Mente_Page_UP_Button_Click_Proc()
        ' When dtOption_Select_110 is 1 the action is refused with the restriction message, and
        ' dtMente_Form_Index_UP_Mode is reset to N before leaving.
        If dtOption_Select_110 = 1 Then
            ' The message is placed beside the menu panel at the height of the pressed button. Its
            ' top is the form's screen top plus the panel's offset plus the button's offset inside
            ' the panel, and its left is the form's left plus the panel width.
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top             '*W 表示位置
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                     '*W 表示位置
            dtShort_Msg_Width = 350                                                                  '*W 表示幅
            dtShort_Msg = "*W 試用期間中の制限によりご利用できません。"                                        '*W 表示文字列
            Call Friend_Mente_Short_Msg()
            dtMente_Form_Index_UP_Mode = "N"
            Exit Sub
        End If
        ' A page count of zero or less means no index pages exist, so there is nothing to page
        ' through.
        If dtMente_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top             '*W 表示位置
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                     '*W 表示位置
            dtShort_Msg_Width = 300                                                                  '*W 表示幅
            dtShort_Msg = "*W インデックスの前頁表示" & vbNewLine & _
                          "有効なインデックスが登録されてません。"                                    '*W 表示文字列
            Call Friend_Mente_Short_Msg()
            Exit Sub
        End If
        ' Pages are numbered from 1, so page 1 has no previous page and the move stops here with a
        ' message.
        If dtMente_Page_Proc_Entry = 1 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top             '*W 表示位置
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                     '*W 表示位置
            dtShort_Msg_Width = 300                                                                  '*W 表示幅
            dtShort_Msg = "*W インデックスの前頁表示" & vbNewLine & _
                          "先頭ページを表示しています。"                                              '*W 表示文字列
            Call Friend_Mente_Short_Msg()
            Exit Sub
        End If
        ' The index form is closed before the counters change and reopened afterwards, so it is
        ' rebuilt at the new position; the T request is set before the close call.
        dtMente_Form_Control_Reqest = "T"
        Call Friend_Mente_Index_Form_Term()
        ' Step back one page, then reload its range. Pages are 1-based while dtPage is 0-based, so
        ' page 3 becomes page 2 and its data is read from dtPage(1).
        dtMente_Page_Proc_Entry = dtMente_Page_Proc_Entry - 1
        dtMente_Index_Start_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Start_Entry
        dtMente_Index_Ended_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Ended_Entry
        dtMente_Index_Make_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Use_Entry
        ' The group shown is the group of the first index on the new page. Its index range, use
        ' count and the entry's position inside the group come from dtGroup and dtIndex, again
        ' shifting 1-based numbers down by one.
        dtMente_Group_Proc_Entry = dtIndex(dtMente_Index_Start_Entry - 1).Group
        dtMente_Group_Index_Start_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Start_Entry
        dtMente_Group_Index_Ended_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Ended_Entry
        dtMente_Group_Index_Make_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Use_Entry
        dtMente_Group_Index_Proc_Entry = dtIndex(dtMente_Index_Start_Entry - 1).Group_Entry
        dtMente_Group_Last_Entry = dtGroup_Last_Entry
        ' dtOption_Select_10 picks the caption style of Mente_Form_Button. For 0, page 2 of 5
        ' starting at index 11 of 40 reads Page, 2/5, 11/40 on three lines. Any value other than 0
        ' or 1 leaves the caption unchanged.
        Select Case dtOption_Select_10
            Case 0
                Mente_Form_Button.Text = "Page" & vbNewLine & dtMente_Page_Proc_Entry & "/" & dtMente_Page_Last_Entry & _
                                         vbNewLine & dtMente_Index_Start_Entry & "/" & dtMente_Index_Last_Entry
            Case 1
                Mente_Form_Button.Text = "Group" & vbNewLine & dtMente_Group_Proc_Entry & "/" & dtMente_Group_Last_Entry & _
                                         vbNewLine & dtMente_Group_Index_Proc_Entry & "/" & dtMente_Group_Index_Make_Entry
        End Select
        ' The O request is set before the index form is reopened at the new page;
        ' Mente_Panel_Button_Change runs only once the form is open.
        dtMente_Form_Control_Reqest = "O"
        Call Friend_Mente_Index_Form_Open()
        Call Mente_Panel_Button_Change()
        ' TopMost is set again after the index form has been closed and reopened.
        Me.TopMost = True
    End Sub

    '****************************************************
    '*    Mente_Page_DOWN_Button 後頁表示
    '****************************************************
    Private Sub Mente_Page_DOWN_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mente_Page_DOWN_Button.Click
        ' Both paging buttons are disabled while the action runs, so a second press cannot start
        ' another move. They are enabled again after the chosen procedure returns.
        Mente_Page_UP_Button.Enabled = False
        Mente_Page_DOWN_Button.Enabled = False
        ' F is set only by the right-button MouseDown handler before it calls PerformClick; any
        ' other value takes the normal one-page step.
        Select Case dtMente_Form_Index_DOWN_Mode
            Case "F"
                Call Mente_Page_DOWN_Button_Right_Click_Proc()
            Case Else
                Call Mente_Page_DOWN_Button_Click_Proc()
        End Select
        ' The mode is reset to N here so the next ordinary left click steps a single page, even if
        ' the procedure left F set.
        dtMente_Form_Index_DOWN_Mode = "N"
        Mente_Page_UP_Button.Enabled = True
        Mente_Page_DOWN_Button.Enabled = True
        Me.TopMost = True
    End Sub


    ''' <summary>
    ''' A right press does not raise Click on a button by itself, so this handler turns it into a
    ''' click carrying the F flag. When stExtended_Mode_Page_Up_Down is 0 the flag is only cleared
    ''' to N.
    ''' </summary>
    Private Sub Mente_Page_DOWN_Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Mente_Page_DOWN_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case stExtended_Mode_Page_Up_Down
                Case 0
                    dtMente_Form_Index_DOWN_Mode = "N"
                Case Else
                    ' The flag is set and the click raised only while the button is enabled.
                    ' PerformClick runs the Click handler at once, and that handler reads F.
                    If Mente_Page_DOWN_Button.Enabled = True Then
                        dtMente_Form_Index_DOWN_Mode = "F"
                        Call Mente_Page_DOWN_Button.PerformClick()
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Opens the page picker instead of stepping one page; the same trial and empty-table guards as
    ''' the one-page step come first.
    ''' </summary>
    Private Sub Mente_Page_DOWN_Button_Right_Click_Proc()
        If dtOption_Select_110 = 1 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_DOWN_Button.Top             '*W 表示位置
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                       '*W 表示位置
            dtShort_Msg_Width = 350                                                                    '*W 表示幅
            dtShort_Msg = "*W 試用期間中の制限によりご利用できません。"                                          '*W 表示文字列
            Call Friend_Mente_Short_Msg()
            dtMente_Form_Index_DOWN_Mode = "N"
            Exit Sub
        End If
        If dtMente_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top             '*W 表示位置
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                     '*W 表示位置
            dtShort_Msg_Width = 300                                                                  '*W 表示幅
            dtShort_Msg = "*W インデックスの後頁表示" & vbNewLine & _
                          "有効なインデックスが登録されてません。"                                        '*W 表示文字列
            Call Friend_Mente_Short_Msg()
            Exit Sub
        End If
        ' Call parameters for Friend_Page_Form: the mode and index flags D, the current page, and
        ' a position and width just right of the panel beside the down button.
        dtPage_Call_Mode = "D"
        dtPage_Call_Index = "D"
        dtPage_Call_Form_Page_Entry = dtMente_Page_Proc_Entry
        dtPage_Call_Form_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_DOWN_Button.Top                         '*I 表示位置
        dtPage_Call_Form_Left = Me.Left + Friend_Menu_Panel.Width                                                  '*I 表示位置
        dtPage_Call_Form_Width = Mente_Page_UP_Button.Width                                          '*I 表示幅
        ' ShowDialog blocks until the picker closes, so dtPage_Return_Page_Entry is read only
        ' after the choice is made; the form is disposed right after.
        Friend_Page_Form.ShowDialog()
        Friend_Page_Form.Dispose()
        ' If the same page comes back, nothing is reloaded and the index form stays open.
        ' Otherwise the page loads as in the one-step moves but with the returned number, so
        ' returned page 4 reads dtPage(3).
        If dtPage_Return_Page_Entry <> dtPage_Call_Form_Page_Entry Then
            dtMente_Form_Control_Reqest = "T"
            Call Friend_Mente_Index_Form_Term()
            dtMente_Page_Proc_Entry = dtPage_Return_Page_Entry
            dtMente_Index_Start_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Start_Entry
            dtMente_Index_Ended_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Ended_Entry
            dtMente_Index_Make_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Use_Entry
            dtMente_Group_Proc_Entry = dtIndex(dtMente_Index_Start_Entry - 1).Group
            dtMente_Group_Index_Start_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Start_Entry
            dtMente_Group_Index_Ended_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Ended_Entry
            dtMente_Group_Index_Make_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Use_Entry
            dtMente_Group_Index_Proc_Entry = dtIndex(dtMente_Index_Start_Entry - 1).Group_Entry
            dtMente_Group_Last_Entry = dtGroup_Last_Entry
            Select Case dtOption_Select_10
                Case 0
                    Mente_Form_Button.Text = "Page" & vbNewLine & dtMente_Page_Proc_Entry & "/" & dtMente_Page_Last_Entry & _
                                             vbNewLine & dtMente_Index_Start_Entry & "/" & dtMente_Index_Last_Entry
                Case 1
                    Mente_Form_Button.Text = "Group" & vbNewLine & dtMente_Group_Proc_Entry & "/" & dtMente_Group_Last_Entry & _
                                             vbNewLine & dtMente_Group_Index_Proc_Entry & "/" & dtMente_Group_Index_Make_Entry
            End Select
            dtMente_Form_Control_Reqest = "O"
            Call Friend_Mente_Index_Form_Open()
            Call Mente_Panel_Button_Change()
        End If
        ' TopMost is set on both outcomes, after the modal picker has closed.
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Steps forward one page. The guards run in this order: trial restriction, empty page table,
    ''' already on the last page.
    ''' </summary>
    Private Sub Mente_Page_DOWN_Button_Click_Proc()
        If dtOption_Select_110 = 1 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_DOWN_Button.Top             '*W 表示位置
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                       '*W 表示位置
            dtShort_Msg_Width = 350                                                                    '*W 表示幅
            dtShort_Msg = "*W 試用期間中の制限によりご利用できません。"                                          '*W 表示文字列
            Call Friend_Mente_Short_Msg()
            dtMente_Form_Index_DOWN_Mode = "N"
            Exit Sub
        End If
        If dtMente_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top             '*W 表示位置
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                     '*W 表示位置
            dtShort_Msg_Width = 300                                                                  '*W 表示幅
            dtShort_Msg = "*W インデックスの後頁表示" & vbNewLine & _
                          "有効なインデックスが登録されてません。"                                        '*W 表示文字列
            Call Friend_Mente_Short_Msg()
            Exit Sub
        End If
        ' At or past the last page there is nothing after it, so the move stops with a message.
        ' With dtPage_Last_Entry 5, page 5 stops here while page 4 moves on to 5.
        If dtMente_Page_Proc_Entry >= dtPage_Last_Entry Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_DOWN_Button.Top             '*W 表示位置
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                       '*W 表示位置
            dtShort_Msg_Width = 300                                                                    '*W 表示幅
            dtShort_Msg = "*W インデックスの後頁表示" & vbNewLine & _
                          "最終ページを表示しています。"                                               '*W 表示文字列
            Call Friend_Mente_Short_Msg()
            Exit Sub
        End If
        dtMente_Form_Control_Reqest = "T"
        Call Friend_Mente_Index_Form_Term()
        ' Step forward one page; page 4 becomes 5 and its range is read from dtPage(4).
        dtMente_Page_Proc_Entry = dtMente_Page_Proc_Entry + 1
        dtMente_Index_Start_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Start_Entry
        dtMente_Index_Ended_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Ended_Entry
        dtMente_Index_Make_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Use_Entry
        dtMente_Group_Proc_Entry = dtIndex(dtMente_Index_Start_Entry - 1).Group
        dtMente_Group_Index_Start_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Start_Entry
        dtMente_Group_Index_Ended_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Ended_Entry
        dtMente_Group_Index_Make_Entry = dtGroup(dtMente_Group_Proc_Entry - 1).Index_Use_Entry
        dtMente_Group_Index_Proc_Entry = dtIndex(dtMente_Index_Start_Entry - 1).Group_Entry
        dtMente_Group_Last_Entry = dtGroup_Last_Entry
        Select Case dtOption_Select_10
            Case 0
                Mente_Form_Button.Text = "Page" & vbNewLine & dtMente_Page_Proc_Entry & "/" & dtMente_Page_Last_Entry & _
                                         vbNewLine & dtMente_Index_Start_Entry & "/" & dtMente_Index_Last_Entry
            Case 1
                Mente_Form_Button.Text = "Group" & vbNewLine & dtMente_Group_Proc_Entry & "/" & dtMente_Group_Last_Entry & _
                                         vbNewLine & dtMente_Group_Index_Proc_Entry & "/" & dtMente_Group_Index_Make_Entry
        End Select
        dtMente_Form_Control_Reqest = "O"
        Call Friend_Mente_Index_Form_Open()
        Call Mente_Panel_Button_Change()
        Me.TopMost = True
    End Sub
    '****************************************************
    '*    Mente_Delete_Button インデックスの削除
    '****************************************************
    Private Sub Mente_Delete_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mente_Delete_Button.Click
        ' Deletion only marks entries. Selected entries (Check C) change status and stay in
        ' dtIndex, which is what lets UNDO restore them.
        If dtMente_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top             '*W 表示位置
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                     '*W 表示位置
            dtShort_Msg_Width = 300                                                                  '*W 表示幅
            dtShort_Msg = "*W インデックスの削除" & vbNewLine & _
                          "有効なインデックスが登録されてません。"                                       '*W 表示文字列
            Call Friend_Mente_Short_Msg()
            Exit Sub
        End If
        ' The first pass checks the selection without changing anything. Selected entries with
        ' status A, H or N are counted. Any other status sets A and stops the scan, so nothing
        ' changes if even one invalid entry is selected.
        dtMente_Index_Select_Entry = 0
        dtMente_Index_Select_Check = "N"
        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then
                Select Case dtIndex(dtMente_Index_Loop_Entry - 1).Status
                    Case "A", "H"
                        dtMente_Index_Select_Entry = dtMente_Index_Select_Entry + 1
                    Case "N"
                        dtMente_Index_Select_Entry = dtMente_Index_Select_Entry + 1
                    Case Else
                        dtMente_Index_Select_Check = "A"
                        Exit For
                End Select
            End If
        Next
        ' A clean scan with no selected entries becomes E, giving N to proceed, A for an invalid
        ' selection and E for none. With zero index entries the loop does not run and the result
        ' is E.
        If dtMente_Index_Select_Check = "N" Then
            If dtMente_Index_Select_Entry <= 0 Then
                dtMente_Index_Select_Check = "E"
            End If
        End If
        Select Case dtMente_Index_Select_Check
            Case "A"
                dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Delete_Button.Top             '*W 表示位置
                dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                   '*W 表示位置
                dtShort_Msg_Width = 500                                                                '*W 表示幅
                dtShort_Msg = "*W インデックスの削除" & vbNewLine & _
                              "削除するインデックスに無効なインデックスが選択されてます。"                  '*W 表示文字列
                Call Friend_Mente_Short_Msg()
                Exit Sub
            Case "E"
                dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Delete_Button.Top             '*W 表示位置
                dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                   '*W 表示位置
                dtShort_Msg_Width = 400                                                                '*W 表示幅
                dtShort_Msg = "*W インデックスの削除" & vbNewLine & _
                              "削除するインデックスが選択されてません。"                                    '*W 表示文字列
                Call Friend_Mente_Short_Msg()
                Exit Sub
            ' The second pass applies the deletion: N becomes Z, A or H become D, the selection
            ' mark is cleared and each entry is counted. Selecting one A and two N entries leaves
            ' one D and two Z and reports 3.
            Case "N"
                dtMente_Index_Delete_Entry = 0
                For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
                    If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then
                        Select Case dtIndex(dtMente_Index_Loop_Entry - 1).Status
                            Case "N"
                                dtIndex(dtMente_Index_Loop_Entry - 1).Status = "Z"
                            Case Else
                                dtIndex(dtMente_Index_Loop_Entry - 1).Status = "D"
                        End Select
                        dtIndex(dtMente_Index_Loop_Entry - 1).Check = " "
                        dtMente_Index_Delete_Entry = dtMente_Index_Delete_Entry + 1
                    End If
                Next
                ' The index form is closed and reopened so it shows the new statuses and cleared
                ' marks; unlike paging, the position counters stay unchanged.
                dtMente_Form_Control_Reqest = "T"
                Call Friend_Mente_Index_Form_Term()
                dtMente_Form_Control_Reqest = "O"
                Call Friend_Mente_Index_Form_Open()
        End Select
        ' Reached only in case N, because A and E exit above; it reports the count of entries just
        ' marked.
        dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Delete_Button.Top             '*W 表示位置
        dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                   '*W 表示位置
        dtShort_Msg_Width = 400                                                                '*W 表示幅
        dtShort_Msg = "*W インデックスの削除" & vbNewLine & dtMente_Index_Delete_Entry & " エントリを削除しました。"           '*W 表示文字列
        Call Friend_Mente_Short_Msg()
        Me.TopMost = True
    End Sub
    '****************************************************
    '*    Mente_UNDO_Button 削除インデックスのUNDO
    '****************************************************
    Private Sub Mente_UNDO_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mente_UNDO_Button.Click
        ' UNDO reverses the marks set by the delete button, using the same check-then-apply passes
        ' and the same N, A and E result codes.
        If dtMente_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top             '*W 表示位置
            dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                     '*W 表示位置
            dtShort_Msg_Width = 300                                                                  '*W 表示幅
            dtShort_Msg = "*W 削除インデックスのUNDO" & vbNewLine & _
                          "有効なインデックスが登録されてません。"                                     '*W 表示文字列
            Call Friend_Mente_Short_Msg()
            Exit Sub
        End If
        ' Only selected entries already in D or Z count. Any other selected status stops the scan
        ' with A, so a mixed selection restores nothing.
        dtMente_Index_Select_Entry = 0
        dtMente_Index_Delete_Entry = 0
        dtMente_Index_Select_Check = "N"
        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then
                Select Case dtIndex(dtMente_Index_Loop_Entry - 1).Status
                    Case "D", "Z"
                        dtMente_Index_Select_Entry = dtMente_Index_Select_Entry + 1
                    Case Else
                        dtMente_Index_Select_Check = "A"
                        Exit For
                End Select
            End If
        Next
        If dtMente_Index_Select_Check = "N" Then
            If dtMente_Index_Select_Entry <= 0 Then
                dtMente_Index_Select_Check = "E"
            End If
        End If
        Select Case dtMente_Index_Select_Check
            Case "A"
                dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_UNDO_Button.Top             '*W 表示位置
                dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                 '*W 表示位置
                dtShort_Msg_Width = 450                                                              '*W 表示幅
                dtShort_Msg = "*W 削除インデックスのUNDO" & vbNewLine & _
                              "削除済でないインデックスはUNDOできません。"                                '*W 表示文字列
                Call Friend_Mente_Short_Msg()
                Exit Sub
            Case "E"
                dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_UNDO_Button.Top             '*W 表示位置
                dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                 '*W 表示位置
                dtShort_Msg_Width = 450                                                              '*W 表示幅
                dtShort_Msg = "*W 削除インデックスのUNDO" & vbNewLine & _
                              "UNDOするインデックスが選択されてません。"                                  '*W 表示文字列
                Call Friend_Mente_Short_Msg()
                Exit Sub
            ' D goes back to A and Z goes back to N, so an entry deleted from H returns as A. The
            ' counter reused from delete now counts restored entries: two D and one Z give A, A, N
            ' and report 3.
            Case "N"
                For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
                    If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then
                        Select Case dtIndex(dtMente_Index_Loop_Entry - 1).Status
                            Case "D"
                                dtIndex(dtMente_Index_Loop_Entry - 1).Status = "A"
                            Case "Z"
                                dtIndex(dtMente_Index_Loop_Entry - 1).Status = "N"
                        End Select
                        dtIndex(dtMente_Index_Loop_Entry - 1).Check = " "
                        dtMente_Index_Delete_Entry = dtMente_Index_Delete_Entry + 1
                    End If
                Next
                ' Reopening the index form shows the restored statuses with the selection marks
                ' cleared.
                dtMente_Form_Control_Reqest = "T"
                Call Friend_Mente_Index_Form_Term()
                dtMente_Form_Control_Reqest = "O"
                Call Friend_Mente_Index_Form_Open()
        End Select
        ' Runs only after a successful restore and reports how many entries were restored.
        dtShort_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Delete_Button.Top             '*W 表示位置
        dtShort_Msg_Left = Me.Left + Friend_Menu_Panel.Width                                   '*W 表示位置
        dtShort_Msg_Width = 450                                                                '*W 表示幅
        dtShort_Msg = "*W 削除インデックスのUNDO" & vbNewLine & dtMente_Index_Delete_Entry & " エントリの削除を解除しました。"           '*W 表示文字列
        Call Friend_Mente_Short_Msg()
        Me.TopMost = True
    End Sub
End Class
