' Adds two timer-driven behaviours to the menu form: closing the menu after it has been idle, and
' showing tooltips for controls the mouse rests on. Friend_Menu_Term_Timer_Tick runs on every tick
' of Friend_Index_Term_Timer and moves through two phases held in dfMenu_Form_Term_Mode. The "N"
' phase waits until every index in range is built and the idle wait has passed, then calls
' Friend_Menu_Index_Form_Term. The "Y" phase waits one more idle period, then switches the window
' mode through Friend_Menu_Sub_Windows_Control. Each MouseHover handler records a control name in
' dtTool_Mouse_Select and restarts Friend_Tool_Msg_Timer, whose tick turns that name into a
' position, a width and a message.
Partial Public Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disables the timer while it runs and re-enables it on every exit path, so a slow pass cannot
    ''' overlap the next tick.
    ''' </summary>
    Private Sub Friend_Menu_Term_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Index_Term_Timer.Tick

        Friend_Index_Term_Timer.Enabled = False
        ' The interval is in milliseconds, so dtOption_Select_42 is read as seconds; for example,
        ' 5 gives 5000 ms. A WinForms Timer rejects an interval below 1, so the option must be at
        ' least 1.
        Friend_Index_Term_Timer.Interval = dtOption_Select_42 * 1000

        ' While the left, key or page mode is "YES", or the term timer is set to "STOP", the tick
        ' only re-arms the timer. The stored start times are kept, so the elapsed count carries on
        ' once these modes end.
        If dfMenu_Form_Left_Mode = "YES" Then
            Friend_Index_Term_Timer.Enabled = True
            Exit Sub
        End If

        If dfMenu_Form_KeyS_Mode = "YES" Then
            Friend_Index_Term_Timer.Enabled = True
            Exit Sub
        End If

        If dfMenu_Form_Page_Mode = "YES" Then
            Friend_Index_Term_Timer.Enabled = True
            Exit Sub
        End If

        If dfMenu_Form_Term_Timer_Mode = "STOP" Then
            Friend_Index_Term_Timer.Enabled = True
            Exit Sub
        End If

        ' Counts the index entries in the visible range that are not yet in mode "T" or "C". Zero
        ' means the whole range is ready.
        dfMenu_Form_Index_Term_Check_Count = 0

        Select Case dtMenu_Form_Index_Make

            Case "Make"

                Select Case dfMenu_Form_Term_Mode
                    Case "N"c
                        ' Entries are numbered from 1 while dtIndex is indexed from 0, hence the
                        ' -1. The loop variable is a shared field, so after the loop it holds
                        ' dtMenu_Index_Ended_Entry + 1.
                        For dtMenu_Index_Select_Entry = dtMenu_Index_Start_Entry To dtMenu_Index_Ended_Entry Step 1   '' インデックスチェック
                            If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                                If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "C" Then
                                    dfMenu_Form_Index_Term_Check_Count = dfMenu_Form_Index_Term_Check_Count + 1
                                End If
                            End If
                        Next dtMenu_Index_Select_Entry
                        If dfMenu_Form_Index_Term_Check_Count = 0 Then   '' インデックスが全て作られてる場合は処理開始
                            ' A start time of 0 means the idle clock has not started. This tick
                            ' records the start, and later ticks measure the time elapsed since
                            ' then.
                            If dfMenu_Form_Index_Close_Timer = 0 Then
                                dfMenu_Form_Index_Close_Timer = DateAndTime.Timer
                            Else
                                dfMenu_Form_Index_Close_Timer_Now = DateAndTime.Timer
                                ' DateAndTime.Timer counts seconds since midnight, so a reading
                                ' below the start means midnight has passed, and one day is added.
                                ' For example, a start of 86390 and a reading of 5 give 86405,
                                ' which is 15 seconds elapsed.
                                If dfMenu_Form_Index_Close_Timer_Now < dfMenu_Form_Index_Close_Timer Then
                                    dfMenu_Form_Index_Close_Timer_Now = dfMenu_Form_Index_Close_Timer_Now + 86400
                                End If
                                If dfMenu_Form_Index_Close_Timer_Now - dfMenu_Form_Index_Close_Timer >= dtOption_Select_42 Then
                                    ' Once all indexes are ready and idle for dtOption_Select_42
                                    ' seconds, the index form is closed. The phase then moves to
                                    ' "Y" with a fresh menu clock, so the menu itself gets its own
                                    ' full wait.
                                    Friend_Menu_Index_Form_Term()
                                    dfMenu_Form_Term_Mode = "Y"c
                                    dfMenu_Form_Menu_Close_Timer = 0
                                End If
                            End If
                        Else
                            ' Any unbuilt index cancels a running idle wait, so the countdown
                            ' restarts from the beginning once the range is complete.
                            dfMenu_Form_Index_Close_Timer = 0
                            dfMenu_Form_Term_Mode = "N"c
                        End If
                    ' Second phase: after another full wait, window mode 5 is applied and the
                    ' phase returns to "N". It uses the same midnight correction as the index
                    ' wait.
                    Case "Y"c
                        If dfMenu_Form_Menu_Close_Timer = 0 Then
                            dfMenu_Form_Menu_Close_Timer = DateAndTime.Timer
                        Else
                            dfMenu_Form_Menu_Close_Timer_Now = DateAndTime.Timer
                            If dfMenu_Form_Menu_Close_Timer_Now < dfMenu_Form_Menu_Close_Timer Then
                                dfMenu_Form_Menu_Close_Timer_Now = dfMenu_Form_Menu_Close_Timer_Now + 86400
                            End If
                            If dfMenu_Form_Menu_Close_Timer_Now - dfMenu_Form_Menu_Close_Timer >= dtOption_Select_42 Then
                                dtMenu_Form_Windows_Mode = 5
                                Friend_Menu_Sub_Windows_Control()
                                dfMenu_Form_Term_Mode = "N"c
                                dfMenu_Form_Menu_Close_Timer = 0
                            End If
                        End If
                End Select
            ' When indexes are not being made, elapsed time is not measured. The first tick only
            ' records a start, and the next tick acts, so the delay is about one timer interval.
            ' Only window mode 1 is switched to 5, but the clock is reset in every case.
            Case Else
                If dfMenu_Form_Menu_Close_Timer = 0 Then
                    dfMenu_Form_Menu_Close_Timer = DateAndTime.Timer
                Else
                    If dtMenu_Form_Windows_Mode = 1 Then
                        dtMenu_Form_Windows_Mode = 5
                        Friend_Menu_Sub_Windows_Control()
                        dfMenu_Form_Term_Mode = "N"c
                    End If
                    dfMenu_Form_Menu_Close_Timer = 0
                End If

        End Select
        Friend_Index_Term_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Restarting the timer on each hover means the tooltip delay counts from the latest hover, and
    ''' only the last control hovered is remembered.
    ''' </summary>
    Private Sub Friend_Menu_Hdr_PictureBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Hdr_PictureBox.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Hdr_PictureBox"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached to an event with AddHandler.
    ''' </summary>
    Private Sub Friend_Menu_HDR_Button_MouseHover(sender As Object, e As EventArgs)

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_HDR_Button"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Button"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Index_Botton_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Index_Botton.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Index_Botton"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Mode_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Mode_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Mode_Button"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_UP_Botton_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_UP_Botton.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_UP_Botton"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_DOWN_Botton_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_DOWN_Botton.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_DOWN_Botton"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Eriend_Menu_Option_Button_MouseHover(sender As Object, e As EventArgs) Handles Eriend_Menu_Option_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Eriend_Menu_Option_Button"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Mente_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Mente_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Mente_Button"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Help_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Help_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Help_Button"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' The timer is disabled first, so each hover produces at most one tooltip.
    ''' </summary>
    Private Sub Friend_Tool_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Timer.Tick

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)

        ' The cursor must stay on the same point across a 400 ms and then a 300 ms check before
        ' any tooltip is shown. Point equality compares both X and Y. Thread.Sleep blocks the
        ' form's UI thread for the whole time.
        System.Threading.Thread.Sleep(400)
        If dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y) Then

            System.Threading.Thread.Sleep(300)
            If dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y) Then
                ' Each case sets the screen position, width and text in shared fields before
                ' calling Friend_Tool_Messages_Control, which takes no arguments. Names that match
                ' no case show nothing.
                Select Case dtTool_Mouse_Select
                    Case "Friend_Menu_Hdr_PictureBox"
                        ' Tooltips open beside the form's right edge, at Me.Left + Me.Width. For
                        ' buttons, the top adds the panel and button offsets, so the tip lines up
                        ' with the control it describes.
                        dtTool_Msg_Top = Me.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        ' Value 0 selects the page counters and value 1 the group counters. Any
                        ' other value leaves dtTool_Msg holding its previous text.
                        Select Case dtOption_Select_10
                            Case 0
                                dtTool_Msg = "[ページ管理モード]" & vbCrLf &
                                           "Page ( " & dtMenu_Page_Proc_Entry & " / " & dtMenu_Page_Last_Entry & " ) Index ( " & dtMenu_Index_Start_Entry & " / " & dtMenu_Index_Last_Entry & " )"
                            Case 1
                                dtTool_Msg = "[グループ管理モード]" & vbCrLf &
                                          "Group ( " & dtMenu_Group_Proc_Entry & " / " & dtMenu_Group_Last_Entry & " ) Index ( " & dtMenu_Group_Index_Proc_Entry & " / " & dtMenu_Group_Index_Make_Entry & " )"
                        End Select
                        ' Only this case sets dtTool_Msg_Request. The other cases leave whatever
                        ' value it already held.
                        dtTool_Msg_Request = "L"c
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Menu_HDR_Button"
                        dtTool_Msg_Top = Me.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[ページ数とインデックス数を表示します。]" & vbCrLf &
                                        "*[左クリック] ユーザ情報を表示します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Menu_Button"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 250
                        dtTool_Msg = "*[Alt+1] サブメニューを表示します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Menu_Index_Botton"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[Alt+2] インデックスを表示します。" & vbCrLf &
                                     "*[再クリック] インデックスを非表示にします。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Menu_Mode_Button"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Mode_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 340
                        dtTool_Msg = "*[Alt+3] 表示インデックスを切替ます。" & vbCrLf &
                                     "*[左クリック] インデックス切替メニューを表示します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Menu_UP_Botton"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_UP_Botton.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 200
                        dtTool_Msg = "*[Alt+4] 前へージを表示します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Menu_DOWN_Botton"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_DOWN_Botton.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 200
                        dtTool_Msg = "*[Alt+5] 後へージを表示します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Eriend_Menu_Option_Button"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Eriend_Menu_Option_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[Alt+O] オブションメニューを表示します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Menu_Mente_Button"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Mente_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[Alt+M] メンテナンスモードに移行します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Help_Button"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Help_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 250
                        dtTool_Msg = "*[Alt+H] ヘルプメニューを表示します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Menu_Form"
                        ' In window modes 4 and 5, the tip is placed 34 pixels below the index
                        ' button's top. Otherwise it goes just below the index panel.
                        Select Case dtMenu_Form_Windows_Mode
                            Case 4, 5
                                dtTool_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top + 34
                                dtTool_Msg_Left = Me.Left + Me.Width
                            Case Else
                                dtTool_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Panel.Height
                                dtTool_Msg_Left = Me.Left + Me.Width
                        End Select
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[Alt+F1] メニューバーを表示します。" & vbCrLf &
                                     "*[Alt+W]/[クリック] メニューバーを閉じます。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                End Select
            End If
        End If

    End Sub

End Class
