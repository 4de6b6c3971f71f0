' Handles the buttons on the menu form's side panel: index mode, index open/close, maintenance,
' options and help. Most handlers fill the shared Friend_Module_Table with a submenu title, its
' item labels, an item count and a screen position. They then show Friend_Left_Menu_Form modally
' and branch on dtLeft_Form_Select, where a value of n means the item whose label sits at index
' n-1. Choosing an index kind copies the master, history or Windows array into the working dtIndex
' array and records the source in dcProgram_Index_Proc_Mode, which
' Friend_Mode_Button_Click_Index_Save later uses to copy the working array back. Flags such as
' dfMenu_Form_Term_Timer_Mode = "STOP", dfMenu_Form_Left_Mode = "YES" and dtLeft_Form_Proc_Mode =
' "G" are set before a submenu opens and cleared once the choice has been handled.
Partial Public Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index-mode button: offers a four-item submenu to switch the displayed index between the
    ''' master, access-history and Windows index sets. Left_Mode "YES" and the timer "STOP" hold
    ''' while the modal submenu is up, and they are cleared at the end whichever item was chosen,
    ''' including a warning or no action.
    ''' </summary>
    Private Sub Friend_Mode_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Menu_Mode_Button.Click
        Friend_Module_Table.dfMenu_Form_Left_Mode = "YES"
        Friend_Module_Table.dfMenu_Form_Term_Timer_Mode = "STOP"

        Friend_Module_Table.dtLeft_Form_Title = "表示インデックスメニュー"
        ' The count of 4 matches the labels written to slots 0 through 3 below.
        Friend_Module_Table.dtLeft_Form_Req_Menu_Entry = 4

        Friend_Module_Table.dtLeft_Form_Menu(0) = "・本サブメニューのクローズ  "
        Friend_Module_Table.dtLeft_Form_Menu(1) = "・ショーカットインデックスの表示  "
        Friend_Module_Table.dtLeft_Form_Menu(2) = "・アクセス履歴インデックスの表示  "
        Friend_Module_Table.dtLeft_Form_Menu(3) = "・Windows特殊インデックスの表示  "

        ' Screen position of the submenu: form top, plus the panel offset, plus the button offset,
        ' so the submenu lines up with the button. For example, Me.Top 100, panel Top 40 and
        ' button Top 60 give 200. Left is the form's left edge plus the open menu width, which
        ' puts it just right of the menu.
        Friend_Module_Table.dtLeft_Form_Req_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Mode_Button.Top
        Friend_Module_Table.dtLeft_Form_Req_Left = Me.Left + Friend_Module_Table.dtMenu_Form_Width_Open

        ' ShowDialog blocks until the submenu closes, and the choice is read afterwards from
        ' dtLeft_Form_Select in the shared table.
        Friend_Left_Menu_Form.ShowDialog()
        Friend_Left_Menu_Form.Dispose()

        ' Select value n maps to label n-1: 2 means master, 3 history and 4 Windows. Cases 0 and
        ' 1, which include the close-submenu item, fall through with no action.
        Select Case Friend_Module_Table.dtLeft_Form_Select
            Case 2
                ' The current index form is closed and the thread pauses 500 ms before the working
                ' array is overwritten and the form is reopened.
                Call Friend_Menu_Index_Form_Term()
                System.Threading.Thread.Sleep(500)
                ' Windows mode 1 reaches Friend_Menu_Sub_Windows_Control only through the shared
                ' table, so it must be set before that call.
                Friend_Module_Table.dtMenu_Form_Windows_Mode = 1
                Call Friend_Menu_Sub_Windows_Control()

                ' Recording the source set here lets Friend_Mode_Button_Click_Index_Save write
                ' edits back to the master array and not to another set.
                Friend_Module_Table.dcProgram_Index_Proc_Mode = "Mast"
                ' The loop counts entries from 1, but the arrays are zero-based, so entry k goes
                ' to slot k-1. A last entry of 3 copies slots 0, 1 and 2 and leaves dtIndex_Entry
                ' at 4. With 0 entries the copy is skipped, yet dtIndex_Last_Entry is still set to
                ' 0 below.
                If Friend_Module_Table.dtIndex_Mast_Last_Entry > 0 Then
                    Dim Detail_Work As Short = Friend_Module_Table.dtIndex_Mast_Last_Entry
                    Friend_Module_Table.dtIndex_Entry = 1
                    Do
                        If Friend_Module_Table.dtIndex_Entry > Detail_Work Then Exit Do
                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Entry - 1) = Friend_Module_Table.dtIndex_Mast(Friend_Module_Table.dtIndex_Entry - 1)
                        Friend_Module_Table.dtIndex_Entry += 1
                    Loop
                End If
                ' Only the first Last_Entry slots of dtIndex are refreshed; higher slots keep
                ' whatever an earlier copy left there.
                Friend_Module_Table.dtIndex_Last_Entry = Friend_Module_Table.dtIndex_Mast_Last_Entry

                ' Order matters: the display data is built from dtIndex first, then request code
                ' "O" is set before the form is opened.
                Call Friend_Menu_Index_Data_Make()
                Friend_Module_Table.dtMenu_Form_Control_Reqest = "O"c
                Call Friend_Menu_Index_Form_Open()

            Case 3
                ' History needs two checks to pass. Option 34 must be nonzero, otherwise a warning
                ' says the history option is not set, and at least one history entry must exist.
                ' Since the index form is closed only after both checks pass, a warning leaves the
                ' current index on screen.
                If Friend_Module_Table.dtOption_Select_34 = 0 Then
                    ' The warning appears beside the mode button at the panel's right edge, 350
                    ' pixels wide.
                    Friend_Module_Table.dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Mode_Button.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Msg = "*W アクセス履歴インデックスの表示" & vbCrLf _
                                                    & "アクセス履歴取得オプションが未設定です。"
                    Call Friend_Menu_Short_Msg()
                ElseIf Friend_Module_Table.dtIndex_History_Use_Entry < 1 Then
                    Friend_Module_Table.dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Mode_Button.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Msg = "*W アクセス履歴インデックスの表示" & vbCrLf _
                                                    & "前回までのアクセス履歴が蓄積されてません。"
                    Call Friend_Menu_Short_Msg()
                Else
                    Call Friend_Menu_Index_Form_Term()
                    System.Threading.Thread.Sleep(500)

                    Friend_Module_Table.dcProgram_Index_Proc_Mode = "History"
                    ' The history count is held in dtIndex_History_Use_Entry and not in a
                    ' last-entry field; the copy and write-back both use it.
                    Dim Detail_Work As Short = Friend_Module_Table.dtIndex_History_Use_Entry
                    Friend_Module_Table.dtIndex_Entry = 1
                    Do
                        If Friend_Module_Table.dtIndex_Entry > Detail_Work Then Exit Do
                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Entry - 1) = Friend_Module_Table.dtIndex_History(Friend_Module_Table.dtIndex_Entry - 1)
                        Friend_Module_Table.dtIndex_Entry += 1
                    Loop
                    Friend_Module_Table.dtIndex_Last_Entry = Friend_Module_Table.dtIndex_History_Use_Entry

                    Call Friend_Menu_Index_Data_Make()
                    Friend_Module_Table.dtMenu_Form_Control_Reqest = "O"c
                    Call Friend_Menu_Index_Form_Open()
                End If

            Case 4
                ' Windows indexes follow the same pattern: option 24 must be nonzero and
                ' dtIndex_Windows_Last_Entry must be at least 1 before anything is closed or
                ' copied.
                If Friend_Module_Table.dtOption_Select_24 = 0 Then
                    Friend_Module_Table.dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Mode_Button.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Msg = "*W Windows特殊インデックスの表示" & vbCrLf _
                                                    & "Windows特殊インデックスの表示オプションが未設定です。"
                    Call Friend_Menu_Short_Msg()
                ElseIf Friend_Module_Table.dtIndex_Windows_Last_Entry < 1 Then
                    Friend_Module_Table.dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Mode_Button.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Msg = "*W Windows特殊インデックスの表示" & vbCrLf _
                                                    & "表示する「Windows特殊インデックス」が選択されてません。"
                    Call Friend_Menu_Short_Msg()
                Else
                    Call Friend_Menu_Index_Form_Term()
                    System.Threading.Thread.Sleep(500)

                    Friend_Module_Table.dcProgram_Index_Proc_Mode = "Windows"
                    Dim Detail_Work As Short = Friend_Module_Table.dtIndex_Windows_Last_Entry
                    Friend_Module_Table.dtIndex_Entry = 1
                    Do
                        If Friend_Module_Table.dtIndex_Entry > Detail_Work Then Exit Do
                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Entry - 1) = Friend_Module_Table.dtIndex_Windows(Friend_Module_Table.dtIndex_Entry - 1)
                        Friend_Module_Table.dtIndex_Entry += 1
                    Loop
                    Friend_Module_Table.dtIndex_Last_Entry = Friend_Module_Table.dtIndex_Windows_Last_Entry

                    Call Friend_Menu_Index_Data_Make()
                    Friend_Module_Table.dtMenu_Form_Control_Reqest = "O"c
                    Call Friend_Menu_Index_Form_Open()
                End If

            ' Listing 0 and 1 makes the no-action choices explicit.
            Case 0
            Case 1
        End Select

        ' KeyS_Mode is cleared here as well, even though this handler never sets it.
        Friend_Module_Table.dfMenu_Form_Left_Mode = ""
        Friend_Module_Table.dfMenu_Form_KeyS_Mode = ""
        Friend_Module_Table.dfMenu_Form_Term_Timer_Mode = ""

    End Sub
    ''' <summary>
    ''' Reverse of the copy done in Friend_Mode_Button_Click: writes dtIndex slots 0 through
    ''' Last_Entry-1 back into the array named by dcProgram_Index_Proc_Mode and updates that set's
    ''' count. Any other mode value, such as an empty string, copies nothing.
    ''' </summary>
    Private Sub Friend_Mode_Button_Click_Index_Save()

        Select Case Friend_Module_Table.dcProgram_Index_Proc_Mode
            Case "Mast"
                Dim Detail_Work As Short = Friend_Module_Table.dtIndex_Last_Entry
                Friend_Module_Table.dtIndex_Entry = 1
                Do
                    If Friend_Module_Table.dtIndex_Entry > Detail_Work Then Exit Do
                    Friend_Module_Table.dtIndex_Mast(Friend_Module_Table.dtIndex_Entry - 1) = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Entry - 1)
                    Friend_Module_Table.dtIndex_Entry += 1
                Loop
                Friend_Module_Table.dtIndex_Mast_Last_Entry = Friend_Module_Table.dtIndex_Last_Entry
            Case "History"
                Dim Detail_Work As Short = Friend_Module_Table.dtIndex_Last_Entry
                Friend_Module_Table.dtIndex_Entry = 1
                Do
                    If Friend_Module_Table.dtIndex_Entry > Detail_Work Then Exit Do
                    Friend_Module_Table.dtIndex_History(Friend_Module_Table.dtIndex_Entry - 1) = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Entry - 1)
                    Friend_Module_Table.dtIndex_Entry += 1
                Loop
                Friend_Module_Table.dtIndex_History_Use_Entry = Friend_Module_Table.dtIndex_Last_Entry
            Case "Windows"
                Dim Detail_Work As Short = Friend_Module_Table.dtIndex_Last_Entry
                Friend_Module_Table.dtIndex_Entry = 1
                Do
                    If Friend_Module_Table.dtIndex_Entry > Detail_Work Then Exit Do
                    Friend_Module_Table.dtIndex_Windows(Friend_Module_Table.dtIndex_Entry - 1) = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Entry - 1)
                    Friend_Module_Table.dtIndex_Entry += 1
                Loop
                Friend_Module_Table.dtIndex_Windows_Last_Entry = Friend_Module_Table.dtIndex_Last_Entry
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' Toggles the index form. In "Term" mode it opens the index, but only when
    ''' dtMenu_Form_Index_Make is "Make"; otherwise it warns and returns. In "Open" mode it closes
    ''' the index with request "T".
    ''' </summary>
    Private Sub Friend_Menu_Index_Botton_Click_Proc()

        If Friend_Module_Table.dtMenu_Form_Index_Mode = "Term" Then
            ' The early Exit Sub on this warning also skips the TopMost step at the end.
            If Friend_Module_Table.dtMenu_Form_Index_Make <> "Make" Then
                Friend_Module_Table.dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
                Friend_Module_Table.dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
                Friend_Module_Table.dtShort_Msg_Width = 300
                Friend_Module_Table.dtShort_Msg = "*W インデックスのオープン" & vbCrLf _
                                                & "表示可能なインデックスが登録されてません。"
                Call Friend_Menu_Short_Msg()
                Exit Sub
            End If

            ' Option 03 picks the windows mode used before opening: 0 and 2 use mode 1, 1 uses
            ' mode 4, and any other value opens nothing.
            Select Case Friend_Module_Table.dtOption_Select_03
                Case 0
                    Friend_Module_Table.dtMenu_Form_Windows_Mode = 1
                    Call Friend_Menu_Sub_Windows_Control()
                    Friend_Module_Table.dtMenu_Form_Control_Reqest = "O"c
                    Call Friend_Menu_Index_Form_Open()
                Case 1
                    Friend_Module_Table.dtMenu_Form_Windows_Mode = 4
                    Call Friend_Menu_Sub_Windows_Control()
                    Friend_Module_Table.dtMenu_Form_Control_Reqest = "O"c
                    Call Friend_Menu_Index_Form_Open()
                Case 2
                    Friend_Module_Table.dtMenu_Form_Windows_Mode = 1
                    Call Friend_Menu_Sub_Windows_Control()
                    Friend_Module_Table.dtMenu_Form_Control_Reqest = "O"c
                    Call Friend_Menu_Index_Form_Open()
                Case Else
            End Select
        ElseIf Friend_Module_Table.dtMenu_Form_Index_Mode = "Open" Then
            '通常の表示状態の時
            Friend_Module_Table.dtMenu_Form_Control_Reqest = "T"c
            Call Friend_Menu_Index_Form_Term()
        End If

        ' Reached after opening, after closing, and when the index mode is neither "Term" nor
        ' "Open"; it keeps the menu form above other windows.
        Me.TopMost = True

        Exit Sub
    End Sub

    ''' <summary>
    ''' Maintenance button: stops the close timer and disables the button while the work runs. The
    ''' work closes this form.
    ''' </summary>
    Private Sub Friend_Menu_Mente_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Menu_Mente_Button.Click

        Friend_Module_Table.dfMenu_Form_KeyS_Mode = ""
        Friend_Module_Table.dfMenu_Form_Term_Timer_Mode = "STOP"
        Friend_Menu_Mente_Button.Enabled = False

        Call Friend_Menu_Mente_Button_Click_Proc()

        Friend_Menu_Mente_Button.Enabled = True
        Friend_Module_Table.dfMenu_Form_Term_Timer_Mode = ""

        Exit Sub

    End Sub
    ''' <summary>
    ''' Leaves the menu for the maintenance screen. It closes the quit form if one is active, closes
    ''' the index, hands the current page and selection over through the Mente_Call fields, and sets
    ''' dtMain_Form_Return to "MENTE" for whoever opened this form. Both timers are disabled before
    ''' Close so they cannot fire against a closed form.
    ''' </summary>
    Private Sub Friend_Menu_Mente_Button_Click_Proc()

        If Friend_Module_Table.dfMenu_Form_Quit_Mode = "QUIT" Then
            Friend_Quit_Form.Close()
            Friend_Quit_Form.Dispose()
        End If

        Friend_Module_Table.dtMenu_Form_Control_Reqest = "T"c
        Call Friend_Menu_Index_Form_Term()

        Friend_Module_Table.dtMenu_Form_Windows_Mode = 5
        Call Friend_Menu_Sub_Windows_Control()

        ' The maintenance form opens at the current page top against the left screen edge, showing
        ' the page and entry that were active here.
        Friend_Module_Table.dtMente_Call_Form_Top = Friend_Module_Table.dtPage_Top
        Friend_Module_Table.dtMente_Call_Form_Left = 0
        Friend_Module_Table.dtMente_Call_Page_Entry = Friend_Module_Table.dtMenu_Page_Proc_Entry
        Friend_Module_Table.dtMente_Call_Select_Entry = Friend_Module_Table.dtMenu_Index_Start_Entry

        Friend_Module_Table.dtMain_Form_Return = "MENTE"

        Friend_Index_Term_Timer.Enabled = False
        Friend_Index_Close_Timer.Enabled = False

        Me.Close()
        Me.Dispose()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Options button: dtLeft_Form_Proc_Mode works as a busy guard. While it is "G", further clicks
    ''' on this or the help button do nothing, and it returns to "N" once the submenu work is done.
    ''' </summary>
    Private Sub Eriend_Menu_Option_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Eriend_Menu_Option_Button.Click

        If Friend_Module_Table.dtLeft_Form_Proc_Mode = "N" Then
            Friend_Module_Table.dtLeft_Form_Proc_Mode = "G"c

            Eriend_Menu_Option_Button.Enabled = False


            ' Windows mode 1 is applied before the options submenu opens.
            Friend_Module_Table.dtMenu_Form_Windows_Mode = 1
            Call Friend_Menu_Sub_Windows_Control()

            Call Eriend_Menu_Option_Button_Click_Proc()

            Eriend_Menu_Option_Button.Enabled = True

            Friend_Module_Table.dtLeft_Form_Proc_Mode = "N"c
            Friend_Module_Table.dfMenu_Form_Term_Timer_Mode = ""
        End If

        Exit Sub

    End Sub
    ''' <summary>
    ''' Options submenu: item 2 edits the function options, item 3 the colors, item 4 the extension
    ''' launch apps. The index mode held on entry is saved and put back after the function options,
    ''' whatever the called modules leave in it.
    ''' </summary>
    Private Sub Eriend_Menu_Option_Button_Click_Proc()

        Dim Setup_Form_Return As Char
        Dim Index_Proc_Mode As String = Friend_Module_Table.dcProgram_Index_Proc_Mode

        Friend_Module_Table.dfMenu_Form_Left_Mode = "YES"
        Friend_Module_Table.dfMenu_Form_Term_Timer_Mode = "STOP"

        Friend_Module_Table.dtLeft_Form_Title = "オプションのサブメニュー"
        Friend_Module_Table.dtLeft_Form_Req_Menu_Entry = 4

        Friend_Module_Table.dtLeft_Form_Menu(0) = "・本サブメニューのクローズ  "
        Friend_Module_Table.dtLeft_Form_Menu(1) = "・機能オプションの設定  "
        Friend_Module_Table.dtLeft_Form_Menu(2) = "・カラーオプションの設定  "
        Friend_Module_Table.dtLeft_Form_Menu(3) = "・拡張子起動アプリの設定  "

        Friend_Module_Table.dtLeft_Form_Req_Top = Me.Top + Friend_Menu_Index_Panel.Top + Eriend_Menu_Option_Button.Top
        Friend_Module_Table.dtLeft_Form_Req_Left = Me.Left + Friend_Module_Table.dtMenu_Form_Width_Open

        Friend_Left_Menu_Form.ShowDialog()
        Friend_Left_Menu_Form.Dispose()

        Select Case Friend_Module_Table.dtLeft_Form_Select
            Case 2
                ' "N" means refresh in place; any change flag below switches it to "R", which
                ' means close and rebuild the menu.
                Setup_Form_Return = "N"c

                Call Friend_Menu_Index_Form_Term()

                System.Threading.Thread.Sleep(500)


                Friend_Module_Table.dtMenu_Form_Windows_Mode = 1
                Call Friend_Menu_Sub_Windows_Control()

                ' The option form opens at the top of the screen, just right of the open menu.
                Friend_Module_Table.dtOption_Form_Top = 0
                Friend_Module_Table.dtOption_Form_Left = Me.Left + Friend_Module_Table.dtMenu_Form_Width_Open

                Friend_Option_Form.ShowDialog()
                Friend_Option_Form.Dispose()

                ' Each change flag is consumed: it is reset to 0 in both branches, so a later
                ' options session starts clean. Flag 24 triggers a re-check of the Windows file
                ' index, and flag 25 updates the fonts of all three index sets.
                If Friend_Module_Table.dtMode_Option_Select_24_Check = 1 Then
                    Setup_Form_Return = "R"c
                    Call Friend_Module_Windows_Index.Friend_Module_Master_Windows_File_Index_Check()
                    Friend_Module_Table.dtMode_Option_Select_24_Check = 0
                Else
                    Friend_Module_Table.dtMode_Option_Select_24_Check = 0
                End If

                If Friend_Module_Table.dtMode_Option_Select_25_Check = 1 Then
                    Setup_Form_Return = "R"c
                    Call Friend_Module_Index_Access.Friend_Module_Master_Index_Font_Update()
                    Call Friend_Module_Index_Access.Friend_Module_Windows_Index_Font_Update()
                    Call Friend_Module_Index_Access.Friend_Module_History_Index_Font_Update()
                    Friend_Module_Table.dtMode_Option_Select_25_Check = 0
                Else
                    Friend_Module_Table.dtMode_Option_Select_25_Check = 0
                End If

                ' A full index update and image check run only when option 17 changed and is now
                ' 1. Both operands are 0 or 1 here, so And gives the logical result, and both
                ' sides are always evaluated.
                If Friend_Module_Table.dtMode_Option_Select_17_Check = 1 And Friend_Module_Table.dtOption_Select_17 = 1 Then
                    Setup_Form_Return = "R"c
                    Call Friend_Module_Index_Access.Friend_Module_Index_All_Update()
                    Call Friend_Module_Param.Friend_Module_Master_Index_All_Image_Check()
                    Friend_Module_Table.dtMode_Option_Select_17_Check = 0
                Else
                    Friend_Module_Table.dtMode_Option_Select_17_Check = 0
                End If


                ' The memory log is written only when memory mode is 1.
                If Friend_Module_Table.dcProgram_Memory_Mode = 1 Then
                    Friend_Module_Table.dcLog_Data = "Option Index Menu Ended  "

                    Call Friend_Module_log.Friend_Module_Log_Sub_Memory_Data()
                End If

                Friend_Module_Table.dcProgram_Index_Proc_Mode = Index_Proc_Mode

                ' With "R" the form sets dtMain_Form_Return to "MENU", stops both timers and
                ' closes itself so the caller can rebuild it. Otherwise the index is copied again,
                ' the display data is rebuilt, and windows mode 5 is applied without closing.
                If Setup_Form_Return = "R" Then

                    Friend_Module_Table.dtMain_Form_Return = "MENU"
                    Friend_Index_Term_Timer.Enabled = False
                    Friend_Index_Close_Timer.Enabled = False


                    Me.Close()
                    Me.Dispose()
                Else
                    Call Friend_Module_Index_Access.Friend_Module_Proc_Index_Copy()
                    Call Friend_Menu_Index_Data_Make()
                    Friend_Module_Table.dtMenu_Form_Windows_Mode = 5
                    Call Friend_Menu_Sub_Windows_Control()
                End If

            ' Colors: after the color form closes, the new colors are applied and the index data
            ' is rebuilt so the display picks them up before windows mode 5 restores the view.
            Case 3
                Call Friend_Menu_Index_Form_Term()
                Friend_Module_Table.dtMenu_Form_Windows_Mode = 1
                Call Friend_Menu_Sub_Windows_Control()

                Friend_Module_Table.dtColor_Form_Call_Left = Me.Left + Friend_Module_Table.dtMenu_Form_Width_Open

                Friend_Option_Color_Form.ShowDialog()
                Friend_Option_Color_Form.Dispose()

                Call Friend_Menu_Sub_Color_SetUp()

                Call Friend_Menu_Index_Data_Make()
                Friend_Module_Table.dtMenu_Form_Windows_Mode = 5
                Call Friend_Menu_Sub_Windows_Control()

                If Friend_Module_Table.dcProgram_Memory_Mode = 1 Then
                    Friend_Module_Table.dcLog_Data = "Option Color Menu Ended  "

                    Call Friend_Module_log.Friend_Module_Log_Sub_Memory_Data()
                End If

            ' Launch apps: the same Option_Form_Top and Left fields position this form; no index
            ' rebuild follows.
            Case 4
                Call Friend_Menu_Index_Form_Term()
                Friend_Module_Table.dtMenu_Form_Windows_Mode = 1
                Call Friend_Menu_Sub_Windows_Control()

                Friend_Module_Table.dtOption_Form_Top = 0
                Friend_Module_Table.dtOption_Form_Left = Me.Left + Friend_Module_Table.dtMenu_Form_Width_Open

                Friend_Menu_Exe_Icon_Form.ShowDialog()
                Friend_Menu_Exe_Icon_Form.Dispose()

                Friend_Module_Table.dtMenu_Form_Windows_Mode = 5
                Call Friend_Menu_Sub_Windows_Control()

                If Friend_Module_Table.dcProgram_Memory_Mode = 1 Then
                    Friend_Module_Table.dcLog_Data = "Option Kaku Menu Ended   "

                    Call Friend_Module_log.Friend_Module_Log_Sub_Memory_Data()
                End If

            Case 0
            Case 1
        End Select

        ' Term_Timer_Mode, set to "STOP" at the top, is cleared by the click handler after this
        ' returns, not here.
        Friend_Module_Table.dfMenu_Form_Left_Mode = ""
        Friend_Module_Table.dfMenu_Form_KeyS_Mode = ""

        Exit Sub

    End Sub
    ''' <summary>
    ''' Help button: uses the same "N"/"G" busy guard and timer stop as the options button.
    ''' </summary>
    Private Sub Friend_Menu_Help_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Menu_Help_Button.Click

        If Friend_Module_Table.dtLeft_Form_Proc_Mode = "N" Then
            Friend_Module_Table.dtLeft_Form_Proc_Mode = "G"c
            Friend_Module_Table.dfMenu_Form_Term_Timer_Mode = "STOP"
            Friend_Menu_Help_Button.Enabled = False
            Call Friend_Menu_Help_Button_Click_Proc()
            Friend_Menu_Help_Button.Enabled = True
            Friend_Module_Table.dtLeft_Form_Proc_Mode = "N"c
            Friend_Module_Table.dfMenu_Form_Term_Timer_Mode = ""
        End If

        Exit Sub

    End Sub
    ''' <summary>
    ''' Help submenu: items 2 through 6 open help files, and item 7 opens the debug form. Seven
    ''' labels are always written, but the count is 6 when debug mode is 0 and 7 otherwise, so only
    ''' debug mode requests the debug item.
    ''' </summary>
    Private Sub Friend_Menu_Help_Button_Click_Proc()

        Dim Setup_Form_Select As Integer

        Friend_Module_Table.dfMenu_Form_Left_Mode = "YES"

        Select Case Friend_Module_Table.dcProgram_Debag_Mode
            Case 0
                Friend_Module_Table.dtLeft_Form_Req_Menu_Entry = 6
            Case Else
                Friend_Module_Table.dtLeft_Form_Req_Menu_Entry = 7
        End Select

        Friend_Module_Table.dtLeft_Form_Menu(0) = "・本サブメニューのクローズ  "
        Friend_Module_Table.dtLeft_Form_Menu(1) = "・操作ヘルプの表示  "
        Friend_Module_Table.dtLeft_Form_Menu(2) = "・オプションヘルプの表示  "
        Friend_Module_Table.dtLeft_Form_Menu(3) = "・ショートカットへルプの表示　"
        Friend_Module_Table.dtLeft_Form_Menu(4) = "・ファイラーへルプの表示  "
        Friend_Module_Table.dtLeft_Form_Menu(5) = "・拡張ユーザへルプの表示  "
        Friend_Module_Table.dtLeft_Form_Menu(6) = "・デバックメニューの表示  "

        Friend_Module_Table.dtLeft_Form_Req_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Help_Button.Top
        Friend_Module_Table.dtLeft_Form_Req_Left = Me.Left + Friend_Module_Table.dtMenu_Form_Width_Open

        Friend_Left_Menu_Form.ShowDialog()
        Friend_Left_Menu_Form.Dispose()

        ' The choice is copied to a local before branching.
        Setup_Form_Select = Friend_Module_Table.dtLeft_Form_Select

        Select Case Setup_Form_Select
            Case 2
                ' The path is plain concatenation, so dcProgram_Home_Dir must already end with any
                ' needed separator. Process.Start opens the file with whatever the system
                ' associates with it.
                Try
                    Process.Start(Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_Help_App)
                Catch ex As Exception
                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Msg = "*W ヘルプの起動" & vbCrLf _
                                                    & "登録された操作ヘルプにアクセスできません。"
                    Call Friend_Menu_Short_Msg()
                End Try
            Case 3
                Try
                    Process.Start(Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_Help_Option)
                Catch ex As Exception
                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Msg = "*W ヘルプの起動" & vbCrLf _
                                                    & "登録されたオプションヘルプにアクセスできません。"
                    Call Friend_Menu_Short_Msg()
                End Try
            Case 4
                Try
                    Process.Start(Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_Help_Key)
                Catch ex As Exception
                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Msg = "*W ヘルプの起動" & vbCrLf _
                                                    & "登録されたショートカットヘルプにアクセスできません。"
                    Call Friend_Menu_Short_Msg()
                End Try
            Case 5
                Try
                    Process.Start(Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_Help_Filer)
                Catch ex As Exception
                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Msg = "*W ヘルプの起動" & vbCrLf _
                                                    & "登録されたファイラーヘルプにアクセスできません。"
                    Call Friend_Menu_Short_Msg()
                End Try
            Case 6
                Try
                    Process.Start(Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_Help_Exp)
                Catch ex As Exception
                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Msg = "*W ヘルプの起動" & vbCrLf _
                                                    & "登録された拡張ユーザヘルプにアクセスできません。"
                    Call Friend_Menu_Short_Msg()
                End Try
            ' Debug form: the index is closed first, the form is positioned through the color-form
            ' left field, and windows mode 5 is restored after it closes.
            Case 7
                Call Friend_Menu_Index_Form_Term()
                Friend_Module_Table.dtMenu_Form_Windows_Mode = 1
                Call Friend_Menu_Sub_Windows_Control()

                Friend_Module_Table.dtColor_Form_Call_Left = Me.Left + Friend_Module_Table.dtMenu_Form_Width_Open

                Friend_Debag_Form.ShowDialog()
                Friend_Debag_Form.Dispose()

                Friend_Module_Table.dtMenu_Form_Windows_Mode = 5
                Call Friend_Menu_Sub_Windows_Control()
            Case 0
            Case 1
        End Select

        ' Both flags are cleared whatever was chosen; the click handler then clears the timer flag
        ' and the busy guard.
        Friend_Module_Table.dfMenu_Form_Left_Mode = ""
        Friend_Module_Table.dfMenu_Form_KeyS_Mode = ""

    End Sub

End Class
