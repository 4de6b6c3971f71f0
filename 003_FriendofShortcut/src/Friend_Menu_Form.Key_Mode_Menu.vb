' Drives the menu form's keyboard shortcut mode, its window geometry and its sub-menu button. The
' Down and Enter handlers step a selection through numbered index forms. They do this by writing a
' request code into a shared field and calling the matching form's control routine through a
' 40-way dispatcher. Both handlers refuse to act unless the shortcut mode flag is "YES". State
' lives in shared fields: main and sub mode characters, a button entry that picks the index form,
' and a process entry bounded by the page's last entry. The sub-menu button opens a modal left
' menu and routes the chosen number to closing this form, the control panel, quit mode,
' drag-and-drop mode or user data.
Partial Public Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the shortcut selection one index form down. With main mode "S", only sub mode "O"
    ''' shifts; "C" and "D" reply with a message and change nothing, and any other main or sub mode
    ''' does nothing at all.
    ''' </summary>
    Private Sub Friend_Menu_Key_Mode_Selec_Down()

        ' Shortcut mode must be set up first; without the "YES" flag every key action stops here
        ' after a message.
        If dfMenu_Form_KeyS_Mode <> "YES" Then
            ' Messages open just right of this form, level with the index button: form Top 100,
            ' panel Top 20 and button Top 40 give top 160, and form Left 0 with Width 60 gives
            ' left 60.
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 400
            dtShort_Msg = "*W インデックスのショートカットモード" & vbCrLf &
                          "ショートカットモードの初期設定が実施されてません。"
            Call Friend_Menu_Short_Msg()
            Exit Sub
        End If

        Select Case dfMenu_Form_KeyS_Mode_Main

            Case "S"c ' Short Cut Mode

                Select Case dfMenu_Form_KeyS_Mode_Sub

                    Case "C"c ' Short Cut Settig Complete.

                        dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
                        dtShort_Msg_Left = Me.Left + Me.Width
                        dtShort_Msg_Width = 400
                        dtShort_Msg = "*W インデックスのショートカットモード" & vbCrLf &
                                          "ショートカットモードへの切替中です。"
                        Call Friend_Menu_Short_Msg()
                        Exit Sub
                    Case "O"c ' Short Cut Mode in

                        ' The next button number is worked out first but committed only after the
                        ' old form is reset, because the dispatcher picks its form from
                        ' dfMenu_Form_KeyS_Button_Entry.
                        dfMenu_Form_KeyS_Select_Entry = dfMenu_Form_KeyS_Button_Entry + 1

                        ' The process entry cannot pass the page's last entry, so the bottom entry
                        ' keeps the selection where it is: with last entry 5 and process entry 5,
                        ' only the end-of-page message appears.
                        If dfMenu_Form_KeyS_Proc_Entry >= dtMenu_Index_Ended_Entry Then

                            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 400
                            dtShort_Msg = "*I インデックスのショートカットモード" & vbCrLf &
                                              "ページの最終エントリです。"

                            Call Friend_Menu_Short_Msg()

                            Exit Sub
                        Else
                            ' Sub mode "D" is held for the whole shift, so a Down handled before
                            ' the shift finishes gets a message instead of a second shift.
                            dfMenu_Form_KeyS_Mode_Sub = "D"c ' Shift Down Mode
                            ' Reset ("R") goes to the currently selected form, and set ("S") goes
                            ' to the next one after button and process entries have both advanced
                            ' by one. Swapping these steps would reset the new form and leave the
                            ' old one set.
                            dtMenu_Form_Control_Reqest = "R"c ' Short Cut Mode in Reset
                            Call Friend_Menu_Key_Mode_Proc()
                            dfMenu_Form_KeyS_Button_Entry = dfMenu_Form_KeyS_Select_Entry
                            dfMenu_Form_KeyS_Proc_Entry = dfMenu_Form_KeyS_Proc_Entry + 1
                            dtMenu_Form_Control_Reqest = "S"c ' Short Cut Mode in Set
                            Call Friend_Menu_Key_Mode_Proc()
                            ' The menu form is put back on top after the index form calls.
                            Me.TopMost = True
                            dfMenu_Form_KeyS_Mode_Sub = "O"c ' Short Cut Mode in
                        End If
                    Case "D"c

                        dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
                        dtShort_Msg_Left = Me.Left + Me.Width
                        dtShort_Msg_Width = 400
                        dtShort_Msg = "*W インデックスのショートカットモード" & vbCrLf &
                                          "ショートカットモードへの処理中です。"
                        Call Friend_Menu_Short_Msg()
                        Exit Sub
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Runs the selected entry and leaves shortcut mode, but only in main mode "S" with sub mode
    ''' "O"; other states are ignored without a message.
    ''' </summary>
    Private Sub Friend_Menu_Key_Mode_Enter()

        If dfMenu_Form_KeyS_Mode <> "YES" Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 400
            dtShort_Msg = "*W インデックスのショートカットモード" & vbCrLf &
                          "ショートカットモードの初期設定が実施されてません。"
            Call Friend_Menu_Short_Msg()
            Exit Sub
        End If

        Select Case dfMenu_Form_KeyS_Mode_Main

            Case "S"c ' Short Cut Mode

                Select Case dfMenu_Form_KeyS_Mode_Sub

                    Case "O"c

                        ' dtIndex is read at one less than the process entry, so process entry 1
                        ' maps to dtIndex(0) and process entry 3 to dtIndex(2). Only status "A"
                        ' ends shortcut mode; any other status gives a message and keeps the
                        ' selection.
                        If dtIndex(dfMenu_Form_KeyS_Proc_Entry - 1).Status = "A" Then
                            ' Main and sub modes drop to "N" before the end request ("E") is
                            ' dispatched and again after the message, so the Down and Enter
                            ' handlers no longer match "S" during these steps.
                            dfMenu_Form_KeyS_Mode_Main = "N"c
                            dfMenu_Form_KeyS_Mode_Sub = "N"c
                            dtMenu_Form_Control_Reqest = "E"c ' Short Cut Mode in End.
                            Call Friend_Menu_Key_Mode_Proc()
                            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 400
                            dtShort_Msg = "*I インデックスのショートカットモード" & vbCrLf &
                                              "ショートカットモードを終了します。"
                            Call Friend_Menu_Short_Msg()
                            dfMenu_Form_KeyS_Mode_Main = "N"c
                            dfMenu_Form_KeyS_Mode_Sub = "N"c
                            ' Clearing the timer mode, terminating the index forms and then
                            ' clearing the "YES" flag means shortcut mode needs a fresh setup
                            ' before Down or Enter act again.
                            dfMenu_Form_Term_Timer_Mode = ""
                            Call Friend_Menu_Index_Form_Term()
                            dfMenu_Form_KeyS_Mode = ""
                        Else
                            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W インデックスのショートカットモード" & vbCrLf &
                                          "実行できないインデックスです。"
                            Call Friend_Menu_Short_Msg()
                        End If
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Sends the request code in dtMenu_Form_Control_Reqest to one index form: the form numbered by
    ''' dfMenu_Form_KeyS_Button_Entry gets the code in its own mode field, and then its control
    ''' routine runs.
    ''' </summary>
    Private Sub Friend_Menu_Key_Mode_Proc()

        ' The loop counter is the shared field dfMenu_Form_KeyS_Entry, but the Select tests the
        ' button entry, which the loop never changes. The first pass either dispatches and exits,
        ' or, for a button entry outside 1 to 40, every pass does nothing. When the process entry
        ' is already past the last entry, the body never runs.
        For dfMenu_Form_KeyS_Entry = dfMenu_Form_KeyS_Proc_Entry To dtMenu_Index_Ended_Entry
            Select Case dfMenu_Form_KeyS_Button_Entry

                ' Each case sets the form's mode field before calling its control routine, which
                ' takes no arguments, so the request reaches the form only through that field.
                Case 1
                    dtIndex_Form_001_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_001_Form.Friend_Index_001_Control()
                    Exit Sub
                Case 2
                    dtIndex_Form_002_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_002_Form.Friend_Index_002_Control()
                    Exit Sub
                Case 3
                    dtIndex_Form_003_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_003_Form.Friend_Index_003_Control()
                    Exit Sub
                Case 4
                    dtIndex_Form_004_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_004_Form.Friend_Index_004_Control()
                    Exit Sub
                Case 5
                    dtIndex_Form_005_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_005_Form.Friend_Index_005_Control()
                    Exit Sub
                Case 6
                    dtIndex_Form_006_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_006_Form.Friend_Index_006_Control()
                    Exit Sub
                Case 7
                    dtIndex_Form_007_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_007_Form.Friend_Index_007_Control()
                    Exit Sub
                Case 8
                    dtIndex_Form_008_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_008_Form.Friend_Index_008_Control()
                    Exit Sub
                Case 9
                    dtIndex_Form_009_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_009_Form.Friend_Index_009_Control()
                    Exit Sub
                Case 10
                    dtIndex_Form_010_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_010_Form.Friend_Index_010_Control()
                    Exit Sub
                Case 11
                    dtIndex_Form_011_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_011_Form.Friend_Index_011_Control()
                    Exit Sub
                Case 12
                    dtIndex_Form_012_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_012_Form.Friend_Index_012_Control()
                    Exit Sub
                Case 13
                    dtIndex_Form_013_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_013_Form.Friend_Index_013_Control()
                    Exit Sub
                Case 14
                    dtIndex_Form_014_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_014_Form.Friend_Index_014_Control()
                    Exit Sub
                Case 15
                    dtIndex_Form_015_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_015_Form.Friend_Index_015_Control()
                    Exit Sub
                Case 16
                    dtIndex_Form_016_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_016_Form.Friend_Index_016_Control()
                    Exit Sub
                Case 17
                    dtIndex_Form_017_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_017_Form.Friend_Index_017_Control()
                    Exit Sub
                Case 18
                    dtIndex_Form_018_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_018_Form.Friend_Index_018_Control()
                    Exit Sub
                Case 19
                    dtIndex_Form_019_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_019_Form.Friend_Index_019_Control()
                    Exit Sub
                Case 20
                    dtIndex_Form_020_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_020_Form.Friend_Index_020_Control()
                    Exit Sub
                Case 21
                    dtIndex_Form_021_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_021_Form.Friend_Index_021_Control()
                    Exit Sub
                Case 22
                    dtIndex_Form_022_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_022_Form.Friend_Index_022_Control()
                    Exit Sub
                Case 23
                    dtIndex_Form_023_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_023_Form.Friend_Index_023_Control()
                    Exit Sub
                Case 24
                    dtIndex_Form_024_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_024_Form.Friend_Index_024_Control()
                    Exit Sub
                Case 25
                    dtIndex_Form_025_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_025_Form.Friend_Index_025_Control()
                    Exit Sub
                Case 26
                    dtIndex_Form_026_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_026_Form.Friend_Index_026_Control()
                    Exit Sub
                Case 27
                    dtIndex_Form_027_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_027_Form.Friend_Index_027_Control()
                    Exit Sub
                Case 28
                    dtIndex_Form_028_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_028_Form.Friend_Index_028_Control()
                    Exit Sub
                Case 29
                    dtIndex_Form_029_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_029_Form.Friend_Index_029_Control()
                    Exit Sub
                Case 30
                    dtIndex_Form_030_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_030_Form.Friend_Index_030_Control()
                    Exit Sub
                Case 31
                    dtIndex_Form_031_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_031_Form.Friend_Index_031_Control()
                    Exit Sub
                Case 32
                    dtIndex_Form_032_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_032_Form.Friend_Index_032_Control()
                    Exit Sub
                Case 33
                    dtIndex_Form_033_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_033_Form.Friend_Index_033_Control()
                    Exit Sub
                Case 34
                    dtIndex_Form_034_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_034_Form.Friend_Index_034_Control()
                    Exit Sub
                Case 35
                    dtIndex_Form_035_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_035_Form.Friend_Index_035_Control()
                    Exit Sub
                Case 36
                    dtIndex_Form_036_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_036_Form.Friend_Index_036_Control()
                    Exit Sub
                Case 37
                    dtIndex_Form_037_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_037_Form.Friend_Index_037_Control()
                    Exit Sub
                Case 38
                    dtIndex_Form_038_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_038_Form.Friend_Index_038_Control()
                    Exit Sub
                Case 39
                    dtIndex_Form_039_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_039_Form.Friend_Index_039_Control()
                    Exit Sub
                ' Forty is the highest form number handled; another form needs its own case, mode
                ' field and control routine.
                Case 40
                    dtIndex_Form_040_Mode = dtMenu_Form_Control_Reqest
                    Call My.Forms.Friend_Index_040_Form.Friend_Index_040_Control()
                    Exit Sub
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Sets the menu form's size and place from stored values chosen by dtMenu_Form_Windows_Mode.
    ''' Top, left, width and height are then applied on every path, including management mode and
    ''' window modes with no case.
    ''' </summary>
    Public Sub Friend_Menu_Sub_Windows_Control()

        Select Case dtOption_Select_02

            Case 0

                Select Case dtMenu_Form_Windows_Mode

                    Case 0 ' Start

                        dtMenu_Form_Width = dtMenu_Form_Width_Start
                        dtMenu_Form_Left = dtMenu_Form_Left_Start

                    Case 1 ' Open

                        ' At open width the form is already open, so a second open request returns
                        ' here without reapplying geometry or resetting the close state.
                        If dtMenu_Form_Width = dtMenu_Form_Width_Open Then Exit Sub

                        dtMenu_Form_Width = dtMenu_Form_Width_Open
                        dtMenu_Form_Left = dtMenu_Form_Left_Open

                        ' Opening clears the term mode to "N" and zeroes the close timer count.
                        dfMenu_Form_Term_Mode = "N"c
                        dfMenu_Form_Index_Close_Timer = 0

                    Case 4

                        dtMenu_Form_Width = dtMenu_Form_Width_Close
                        dtMenu_Form_Left = dtMenu_Form_Left_Close
                        Me.TopMost = True

                    ' Mode 5 gives the same geometry as mode 4, but TopMost is set before the size
                    ' changes.
                    Case 5

                        Me.TopMost = True
                        dtMenu_Form_Width = dtMenu_Form_Width_Close
                        dtMenu_Form_Left = dtMenu_Form_Left_Close

                End Select

            Case 1 ' Management Mode

                ' Management mode only resets the option to 0 and keeps the stored size, which is
                ' still applied below.
                dtOption_Select_02 = 0

        End Select

        ' Top and height come from fields this routine never changes; only left and width vary
        ' between start, open and close.
        Me.Top = dtMenu_Form_Top
        Me.Left = dtMenu_Form_Left
        Me.Width = dtMenu_Form_Width
        Me.Height = dfMenu_Form_Height

    End Sub

    ''' <summary>
    ''' Acts only while dtLeft_Form_Proc_Mode is "N". Setting "G", turning off KeyPreview and
    ''' disabling the button hold back form-level keys and further clicks until the sub-menu
    ''' returns.
    ''' </summary>
    Private Sub Friend_Menu_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button.Click

        If dtLeft_Form_Proc_Mode = "N" Then

            dtLeft_Form_Proc_Mode = "G"c
            Me.KeyPreview = False

            Friend_Menu_Button.Enabled = False

            Call Friend_Menu_Button_Click_Proc()

            Friend_Menu_Button.Enabled = True

            dtLeft_Form_Proc_Mode = "N"c

            ' The "STOP" term timer mode set while the sub-menu was open is cleared here.
            dfMenu_Form_Term_Timer_Mode = ""

            Me.KeyPreview = True

            If dcProgram_Memory_Mode = 1 Then

                dcLog_Data = "Menu Sub Menu Ended      "
                Call Friend_Module_log.Friend_Module_Log_Sub_Memory_Data()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Terminates the index forms, opens the menu form, fills six left-menu entries, shows them as
    ''' a modal dialog and acts on the chosen number.
    ''' </summary>
    Private Sub Friend_Menu_Button_Click_Proc()

        ' Request code "T" is stored before the index forms are terminated and the window is
        ' opened with mode 1.
        dtMenu_Form_Control_Reqest = "T"c

        Call Friend_Menu_Index_Form_Term()

        dtMenu_Form_Windows_Mode = 1
        Call Friend_Menu_Sub_Windows_Control()

        dfMenu_Form_Left_Mode = "YES"
        dfMenu_Form_Term_Timer_Mode = "STOP"

        dtLeft_Form_Title = "メニューのサブメニュー"

        ' The entry count 6 matches the texts placed in dtLeft_Form_Menu(0) to (5).
        dtLeft_Form_Req_Menu_Entry = 6
        dtLeft_Form_Menu(0) = "・本サブメニューのクローズ  "
        dtLeft_Form_Menu(1) = "・「Friend of Shortcut」の終了  "
        dtLeft_Form_Menu(2) = "・「Windowsコントロールパネル」の表示  "
        dtLeft_Form_Menu(3) = "・「Quit」モードへの移行  "
        dtLeft_Form_Menu(4) = "・「ドラッグ&ドロップ」モード　"
        dtLeft_Form_Menu(5) = "・「ユーザ情報」の表示  "

        dtLeft_Form_Req_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
        ' The dialog opens right of the open-width form, level with the sub-menu button; it uses
        ' the stored open width rather than Me.Width.
        dtLeft_Form_Req_Left = Me.Left + dtMenu_Form_Width_Open

        ' ShowDialog blocks until the left menu closes. Disposing it straight after means the next
        ' use through My.Forms gets a new instance.
        Call My.Forms.Friend_Left_Menu_Form.ShowDialog()
        Call My.Forms.Friend_Left_Menu_Form.Dispose()

        ' Each case number is one higher than the index of its menu text; for example, case 3
        ' opens the control panel listed at dtLeft_Form_Menu(2). Cases 0 and 1 do nothing.
        Select Case dtLeft_Form_Select

            Case 2
                Call Friend_Menu_Close_Click_Proc()
            Case 3
                ' control.exe is started as a separate process, and nothing waits for it.
                System.Diagnostics.Process.Start("control.exe")
            Case 4
                Call Friend_Menu_Quit_Proc()
            Case 5
                Call Friend_Menu_Drag_Drop_Mode()
            Case 6
                Call Friend_Menu_User_Data_Proc()
            Case 0

            Case 1

        End Select

        ' Both flags are cleared whatever was chosen, so shortcut mode has to be set up again
        ' before Down or Enter act.
        dfMenu_Form_Left_Mode = ""
        dfMenu_Form_KeyS_Mode = ""

    End Sub

    ''' <summary>
    ''' Marks the return as "TERM", stops both timers so no tick runs on a closing form, then closes
    ''' and disposes this form.
    ''' </summary>
    Private Sub Friend_Menu_Close_Click_Proc()

        dtMain_Form_Return = "TERM"

        Friend_Index_Term_Timer.Enabled = False
        Friend_Index_Close_Timer.Enabled = False

        Me.Close()

        Call Me.Dispose()

    End Sub

    ''' <summary>
    ''' Toggles quit mode based on dfMenu_Form_Quit_Mode: "QUIT" turns it off, and any other value
    ''' turns it on.
    ''' </summary>
    Private Sub Friend_Menu_Quit_Proc()

        If dfMenu_Form_Quit_Mode = "QUIT" Then

            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 250
            dtShort_Msg = "*I 「Quit」モードを解除しました。"
            Call Friend_Menu_Short_Msg()

            ' Leaving quit mode clears the flag, closes and disposes the quit form, terminates the
            ' index forms and resizes the menu form with window mode 5.
            dfMenu_Form_Quit_Mode = ""

            Call My.Forms.Friend_Quit_Form.Close()
            Call My.Forms.Friend_Quit_Form.Dispose()

            Call Friend_Menu_Index_Form_Term()

            dtMenu_Form_Windows_Mode = 5
            Call Friend_Menu_Sub_Windows_Control()

        Else

            ' This message sits level with the panel top, not with the button as in the leaving
            ' branch.
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 250
            dtShort_Msg = "*I 「Quit」モードに移行しました。"
            Call Friend_Menu_Short_Msg()

            ' Entering quit mode stores request "Q" and the flag, resizes with window mode 5
            ' before the quit form is shown, and terminates the index forms last.
            dtMenu_Form_Quit_Reqest = "Q"c
            dfMenu_Form_Quit_Mode = "QUIT"

            dtMenu_Form_Windows_Mode = 5
            Call Friend_Menu_Sub_Windows_Control()

            Call My.Forms.Friend_Quit_Form.Show()

            Call Friend_Menu_Index_Form_Term()

        End If

    End Sub

End Class
