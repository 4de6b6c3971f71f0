' Shows a delayed hover tooltip for the maintenance form's buttons. Each hover handler restarts
' the shared Friend_Tool_Msg_Timer and records which control was hovered in dtTool_Mouse_Select.
' When the timer ticks, the handler checks that the cursor has stayed still, then picks a text,
' width and screen position from that recorded string. It writes these into the shared dtTool_Msg
' fields and calls Friend_Tool_Message_Form.Friend_Tool_Messages_Control to show the message. Only
' the last hover before a tick counts, because each hover overwrites the same selector and
' restarts the same timer.
Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

    '--- Tool ---
    Private Sub Mente_All_Check_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_All_Check_Button.MouseHover
        ' Turning the timer off before setting the interval and turning it back on restarts the
        ' countdown from zero. Moving across several buttons therefore fires one tick, timed from
        ' the last hover.
        Friend_Tool_Msg_Timer.Enabled = False
        ' This string is matched exactly against the Case labels in the tick handler, so a renamed
        ' control or a typo here means no message is shown.
        dtTool_Mouse_Select = "Mente_All_Check_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Mente_ReSet_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_ReSet_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_ReSet_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' The same restart pattern applies here; only the selector string differs, and it must match
    ''' the Case at the Menu_Re_Set entry.
    ''' </summary>
    Private Sub Mente_Menu_Re_Set_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Menu_Re_Set_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Menu_Re_Set_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Mente_Panel_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Panel_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Panel_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs once per hover cycle and shows the message only if the cursor holds still over two
    ''' consecutive 300 ms checks. In total that is dtTool_Msg_Interval_Time plus about 600 ms after
    ''' the last hover.
    ''' </summary>
    Private Sub Friend_Tool_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Timer.Tick
        ' Disabling the timer first makes it one-shot, so the message is not reshown on every
        ' interval while the mouse rests. A new hover is needed to arm it again.
        Friend_Tool_Msg_Timer.Enabled = False

        ' The point is kept in the shared dtTool_Mouse_Point field and is compared against fresh
        ' cursor readings after each pause.
        dtTool_Mouse_Point = New System.Drawing.Point(Cursor.Position.X, Cursor.Position.Y)   'カーソル位置を取得
        ' Thread.Sleep blocks the calling thread for the whole pause, so nothing else on that
        ' thread runs during the checks.
        System.Threading.Thread.Sleep(300)  '一準備動作、ボタンとターゲットにカーソルが届くまで待機
        ' If the cursor has moved, the handler exits without showing anything, and the timer stays
        ' off until the next hover event.
        If dtTool_Mouse_Point = New System.Drawing.Point(Cursor.Position.X, Cursor.Position.Y) Then
            System.Threading.Thread.Sleep(300)  'ボタンを押さえるまで待機
            If dtTool_Mouse_Point = New System.Drawing.Point(Cursor.Position.X, Cursor.Position.Y) Then
                ' There is no Case Else, so a selector string with no matching label silently
                ' shows nothing.
                Select Case dtTool_Mouse_Select
                    ' This entry aligns the message with the form's own top edge rather than with
                    ' a button inside the menu panel.
                    Case "Friend_HDR_Panel_MouseHover"
                        dtTool_Msg_Top = Me.Top
                        ' The message is placed just past the form's right edge. For example, Left
                        ' 100 and Width 400 give 500.
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 250
                        dtTool_Msg = "*[Alt+T] メンテナンスを終了します。"
                        ' Each Case calls this only after setting all four dtTool_ fields: top,
                        ' left, width and text.
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_Form_Button_MouseHover"
                        ' Mente_Form_Button's Top is added directly to the form's Top, without the
                        ' Friend_Menu_Panel offset used by the entries below.
                        dtTool_Msg_Top = Me.Top + Mente_Form_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 350
                        dtTool_Msg = "*[管理モードとページ数、インデックス数を表示します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_Menu_Button_MouseHover"
                        ' The vertical position adds the form top, the panel offset and the button
                        ' offset. For example, 200 + 50 + 30 = 280 puts the message level with the
                        ' button.
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Menu_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[Alt+T/Alt+1] メンテナンスを終了します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_Page_UP_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 210
                        dtTool_Msg = "*[Alt+3] 前へージを表示します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_Page_DOWN_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Page_DOWN_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 210
                        dtTool_Msg = "*[Alt+4] 後へージを表示します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_DROP_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_DROP_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 320
                        dtTool_Msg = "[Alt+A] ドラッグ＆ドロップボックスを表示します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_Delete_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Delete_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 320
                        ' vbCrLf splits the text into two lines, while the width stays the fixed
                        ' 320 set above.
                        dtTool_Msg = "*[Alt+D] インデックスを削除します。" & vbCrLf & "(選択されたインデックスが処理対象になります。)"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_UNDO_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_UNDO_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 320
                        dtTool_Msg = "*[Alt+B] インデックスを上移動します。" & vbCrLf & "(選択されたインデックスが処理対象になります。)"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_Line_UP_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Line_UP_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 320
                        dtTool_Msg = "*[Alt+B] インデックスを上移動します。" & vbCrLf & "(選択されたインデックスが処理対象になります。)"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_Line_DOWN_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Line_DOWN_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 320
                        dtTool_Msg = "*[Alt+B] インデックスを下移動します。" & vbCrLf & "(選択されたインデックスが処理対象になります。)"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_アンカー_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_アンカー_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 350
                        dtTool_Msg = "*[Alt+C] インデックスにアンカーを設定します。" & vbCrLf & "(選択されたインデックスが処理対象になります。)"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_Index_削除_未使用_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Index_削除_未使用_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        ' This entry gets the widest box, 400, to fit the longest first line of
                        ' text among these entries.
                        dtTool_Msg_Width = 400
                        dtTool_Msg = "*[Alt+L] 削除インデックスを未使用インデックスに設定します。" & vbCrLf & "(選択されたインデックスが処理対象になります。)"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_Index_未使用_追加_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Index_未使用_追加_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 350
                        dtTool_Msg = "*[Alt+N] インデックスに未使用ｲﾝﾃﾞｯｸｽを追加します。" & vbCrLf & "(選択されたインデックスが処理対象になります。)"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' This entry and the three after it use the selector strings set by the hover
                    ' handlers at the top of this file.
                    Case "Mente_All_Check_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_All_Check_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[Alt+S] 表示中インデックスを全選択します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_ReSet_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_ReSet_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[Alt+S] 選択中インデックスを全解除します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Mente_Menu_Re_Set_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Menu_Re_Set_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 320
                        dtTool_Msg = "*[Alt+M] 更新したメンテナンス情報を破棄します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' This is the last entry. Its width of 350 matches the one used for the anchor
                    ' and unused-index entries.
                    Case "Mente_Panel_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Menu_Panel.Top + Mente_Panel_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 350
                        dtTool_Msg = "*[Alt+W] インデックスの表示、非表示を切替えます。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                End Select

            End If
        End If

    End Sub

End Class
