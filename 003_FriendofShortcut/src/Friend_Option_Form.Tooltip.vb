Option Explicit On
Option Strict On
Imports System.Threading

Partial Public Class Friend_Option_Form
    Inherits Form

    ''' <summary>
    ''' Runs when the hover timer fires. It shows a help tip beside the control named in
    ''' dtTool_Mouse_Select, but only if the pointer has not moved during two 300 ms checks.
    ''' </summary>
    Private Sub Friend_Tool_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Timer.Tick
        ' The timer is stopped before any other work, so this handler runs at
        ' most once for each time the timer is armed.
        Friend_Tool_Msg_Timer.Enabled = False

        ' Cursor.Position is in screen coordinates. The snapshot is kept in the dtTool_Mouse_Point
        ' field rather than a local, and both later checks compare against this one stored value.
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)
        ' Tick runs on the UI thread, so the form handles no input or painting during each 300
        ' ms sleep.
        Thread.Sleep(300)

        ' The tip appears only if the pointer is on the same screen pixel after 300 ms and
        ' again after another 300 ms. That is about 0.6 s of stillness after the timer
        ' interval. Any movement skips the tip, and this handler does not retry.
        If dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y) Then
            ' This second sleep runs only after the first check passes. A pointer that has already
            ' moved ends the handler after about 300 ms rather than 600 ms.
            Call Thread.Sleep(300)
            ' The comparison is against the snapshot taken before the first sleep, not the
            ' position seen after it. A pointer that moves away and comes back to the exact same
            ' pixel before each check still passes. Point equality needs both X and Y to match.
            If dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y) Then

                ' Start from the form's screen position. Each case then adds the Top or Left
                ' of every container down to the hovered control, because a control's Top and
                ' Left are relative to its parent. The form's border and title bar are never
                ' added; only the fixed constants shift the result. CShort throws
                ' OverflowException if a sum leaves -32768 to 32767.
                dtTool_Msg_Top = CShort(Top)
                ' Top and Left are written here, before the Select runs. Even when
                ' dtTool_Mouse_Select matches no case, these two fields end up holding the form's
                ' own position. For a top-level form, Top and Left are screen coordinates, the
                ' same space as Cursor.Position.
                dtTool_Msg_Left = CShort(Left)

                ' Keys are compared as exact strings. A value that matches no Case shows
                ' nothing and raises no error. Friend_Tool_Messages_Control takes no
                ' arguments, so each case must assign Top, Left, width and text before calling
                ' it.
                Select Case dtTool_Mouse_Select
                    '***** Option Mnue Close & Open Button
                    Case Is = "Friend_Menu_Option_Close_Button_MouseHover"
                        ' The tip's left edge is the close button's right edge: form Left +
                        ' button Left + button Width. Top stays at the form's Top.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Menu_Option_Close_Button.Left)
                        ' Example: form Left 400, button Left 500 and button Width 30 give
                        ' 400+500+30 = 930. The button's Top is never added, so the tip's top edge
                        ' lines up with the form's top edge whatever the button's height.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Menu_Option_Close_Button.Width)
                        ' Each width is set by hand for its own text. If dtTool_Msg changes,
                        ' dtTool_Msg_Width has to be rechecked.
                        dtTool_Msg_Width = 250
                        ' The order of the width and text assignments does not matter. What
                        ' matters is that both, along with Top and Left, are set before the call
                        ' on the next line.
                        dtTool_Msg = "*[オプション設定メニューを閉じます。]"
                        ' The call sits inside both stillness checks and inside a matched case. It
                        ' never runs when the pointer has moved or when the key is unknown.
                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    '***** Friend_Option_Form & Menu_Panel
                    Case Is = "Friend_Option_Menu_Button_MouseHover"
                        ' For the four menu buttons, Left adds
                        ' Fruend_Option_Form_Menu_Panel.Width, not its Left. Every tip
                        ' therefore starts one panel-width right of the form's edge, and Top
                        ' lands 20 px below the button's top. Example: form at Left 200, Top
                        ' 100, panel Top 30 and Width 120, button Top 50 gives Top
                        ' 100+30+50+20 = 200 and Left 200+120 = 320.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Fruend_Option_Form_Menu_Panel.Top)
                        ' The button's Top is added to the panel's Top, which treats the button as
                        ' a direct child of Fruend_Option_Form_Menu_Panel. The same two-step Top
                        ' chain is used for all four menu buttons.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_Button.Top + 20)
                        ' The button's own Left is not added here. All four menu-button tips
                        ' therefore share one Left value and differ only in Top.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Fruend_Option_Form_Menu_Panel.Width)
                        ' The widths rise with the length of each one-line text: 320 here, then
                        ' 370, 370 and 380 for the next three buttons.
                        dtTool_Msg_Width = 320
                        dtTool_Msg = "*[メニューオプションの設定メニューを表示します。]"
                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Same chain as the menu button case. Only the button whose Top is read
                    ' changes, so the tips stack in the same vertical order as the buttons.
                    Case Is = "Friend_Option_Index_1_Button_MouseHover"
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Fruend_Option_Form_Menu_Panel.Top)
                        ' Example: form Top 100, panel Top 30 and button Top 90 give 100+30+90+20
                        ' = 240.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_1_Button.Top + 20)

                        ' Same Left as the other menu-button tips: the form's Left plus the panel
                        ' width.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Fruend_Option_Form_Menu_Panel.Width)

                        ' This width is shared with the Index_2 button tip below, even though the
                        ' two texts differ by one character.
                        dtTool_Msg_Width = 370

                        dtTool_Msg = "*[インデックスオプション(1)の設定メニューを表示します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Identical to the Index_1 button case apart from the button read and the
                    ' text.
                    Case Is = "Friend_Option_Index_2_Button_MouseHover"
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Fruend_Option_Form_Menu_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_2_Button.Top + 20)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Fruend_Option_Form_Menu_Panel.Width)

                        dtTool_Msg_Width = 370

                        dtTool_Msg = "*[インデックスオプション(2)の設定メニューを表示します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Last of the four menu-button cases. Its width of 380 is the widest of the
                    ' four.
                    Case Is = "Friend_Option_Unused_Button_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Fruend_Option_Form_Menu_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_Button.Top + 20)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Fruend_Option_Form_Menu_Panel.Width)

                        dtTool_Msg_Width = 380

                        dtTool_Msg = "*[未使用インデックスオプションの設定メニューを表示します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    '***** Menu_GroupBox & Button
                    Case Is = "Friend_Option_GroupBox_Menu_Atach_MouseHover"

                        ' Group-box tips start 24 px above the box's top edge and 150 px right
                        ' of its left edge.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_Panel.Top)
                        ' These cases use Friend_Option_Menu_Panel, not the
                        ' Fruend_Option_Form_Menu_Panel used above. They sum three levels: the
                        ' panel, Friend_Option_Menu_GroupBox, then the inner group box.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_GroupBox.Top)
                        ' Example: form Top 100, panel Top 40, Menu_GroupBox Top 20 and Atach Top
                        ' 60 give 100+40+20+60-24 = 196.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Menu_Atach.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Menu_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Menu_GroupBox.Left)
                        ' Example: form Left 200, panel Left 130, Menu_GroupBox Left 10 and Atach
                        ' Left 15 give 200+130+10+15+150 = 505.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Menu_Atach.Left + 150)

                        ' The width of 370 suits the longer second line of the two-line text
                        ' below.
                        dtTool_Msg_Width = 370

                        ' ControlChars.CrLf splits the tip into two lines. The width has to
                        ' suit the longer line.
                        dtTool_Msg =
                            "*[メニューバーノック表示の回数/秒を設定します。]" & ControlChars.CrLf &
                            " [○2/0.5回秒で表示、○2/1.0回秒で表示から選択します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    ' Same three-level chain and the same -24 and +150 offsets as Atach. Only
                    ' Disply's own Top and Left change in the last step.
                    Case Is = "Friend_Option_GroupBox_Menu_Disply_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_GroupBox.Top)
                        ' Only the last term differs between the four Menu group-box cases. Moving
                        ' one of these boxes in the designer moves its tip with it, as long as the
                        ' box stays inside Friend_Option_Menu_GroupBox.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Menu_Disply.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Menu_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Menu_GroupBox.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Menu_Disply.Left + 150)

                        ' The text is a single line, so this width is narrower than the two-line
                        ' Atach tip.
                        dtTool_Msg_Width = 320

                        dtTool_Msg =
                            "*[インデックスの表示タイミングを設定します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Same chain and offsets as the other Menu group boxes, with a 300 px width
                    ' for one line.
                    Case Is = "Friend_Option_GroupBox_Menu_Timer_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_GroupBox.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Menu_Timer.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Menu_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Menu_GroupBox.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Menu_Timer.Left + 150)

                        dtTool_Msg_Width = 300

                        dtTool_Msg =
                            "*[メニュー関連の時間監視値を設定します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Msg and Quit both carry two lines of text. Both use 450, the widest width in
                    ' this group.
                    Case Is = "Friend_Option_GroupBox_Menu_Msg_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_GroupBox.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Menu_Msg.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Menu_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Menu_GroupBox.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Menu_Msg.Left + 150)

                        dtTool_Msg_Width = 450

                        dtTool_Msg =
                            "*[開始/終了メッセージの表示を設定します。]" & ControlChars.CrLf &
                            " [○フォームメッセージを表示、○簡易メッセージを表示から選択します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Quit repeats the Msg pattern: the same offsets, width 450 and two lines.
                    Case Is = "Friend_Option_GroupBox_Menu_Quit_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Menu_GroupBox.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Menu_Quit.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Menu_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Menu_GroupBox.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Menu_Quit.Left + 150)

                        dtTool_Msg_Width = 450

                        dtTool_Msg =
                            "*[Quitモードアイコンの表示位置を設定します。]" & ControlChars.CrLf &
                            " [○画面左上、○画面左下、○画面右上、○画面右下から選択します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    '***** Index_1_Panel
                    Case Is = "Friend_Option_GroupBox_Index_1_Page_Mode_MouseHover"

                        ' Index_1 tips replace the Menu chain with Friend_Option_Index_1_Panel and
                        ' Friend_Option_GroupBox_Index_1. The inner box is still the third level.
                        ' Example: form Top 100, panel 50, group box 10 and Page_Mode Top 20 give
                        ' 100+50+10+20-10 = 170, where -24 would have given 156.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_1_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_1.Top)
                        ' Page_Mode uses -10 instead of -24, so this tip sits 14 px lower
                        ' relative to its box than the other Index_1 tips.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_1_Page_Mode.Top - 10)

                        ' Page_Mode keeps the 150 px horizontal offset used by the Menu group
                        ' boxes.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_1_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_1.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_1_Page_Mode.Left + 150)

                        ' All four Index_1 tips use the same 400 px width, whatever the length of
                        ' their text.
                        dtTool_Msg_Width = 400

                        dtTool_Msg =
                            "*[インデックス管理モードを設定します。]" & ControlChars.CrLf &
                            " [○ページ管理モード、○グループ管理モードから選択します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    ' Filer_Mode keeps the usual -24 on Top. Only its Left offset departs from the
                    ' Page_Mode case.
                    Case Is = "Friend_Option_GroupBox_Index_1_Filer_Mode_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_1_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_1.Top)
                        ' Example: form Top 100, panel 50, group box 10 and Filer_Mode Top 80 give
                        ' 100+50+10+80-24 = 216.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_1_Filer_Mode.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_1_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_1.Left)
                        ' Filer_Mode and Windows shift 250 px right instead of 150.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_1_Filer_Mode.Left + 250)

                        dtTool_Msg_Width = 400

                        dtTool_Msg =
                            "*[ファイラーとの連携モードを設定します。]" & ControlChars.CrLf &
                            " [○「Friend_of_Shortcutファイラーとの連携」有無を選択します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    ' Windows follows the Filer_Mode layout exactly, with its own box's Top and
                    ' Left in the last step.
                    Case Is = "Friend_Option_GroupBox_Index_1_Windows_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_1_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_1.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_1_Windows.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_1_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_1.Left)
                        ' Example: form Left 200, panel Left 0, group box Left 10 and Windows Left
                        ' 300 give 200+0+10+300+250 = 760.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_1_Windows.Left + 250)

                        dtTool_Msg_Width = 400

                        dtTool_Msg =
                            "*[インデックスに展開するアクセス履歴を設定します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    ' History also shifts 250 px right. Three of the four Index_1 tips use 250,
                    ' and only Page_Mode uses 150.
                    Case Is = "Friend_Option_GroupBox_Index_1_History_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_1_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_1.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_1_History.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_1_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_1.Left)
                        ' The +250 here matches Filer_Mode and Windows, so these three tips share
                        ' one horizontal offset from their boxes.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_1_History.Left + 250)

                        dtTool_Msg_Width = 400

                        dtTool_Msg =
                            "*[インデックスに登録するWindows特殊ディレクトリを設定します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    '***** Index_2_Panel
                    Case Is = "Friend_Option_GroupBox_Index_2_Index_Timer_MouseHover"

                        ' Index_2 tips start from Friend_Option_Index_2_Panel and
                        ' Friend_Option_GroupBox_Index_2. Index_Timer is summed as a direct child
                        ' of that group box, so three levels are enough.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_2_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_Index_Timer.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_2_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_Index_Timer.Left + 150)

                        dtTool_Msg_Width = 300

                        dtTool_Msg =
                            "*[インデックス関連の時間監視値を設定します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    ' Index_Mode gets its own tip with the same offsets. Its Top and Left are also
                    ' reused as the third level for the H_Size, W_Size, ALL_Update and checkbox
                    ' tips below.
                    Case Is = "Friend_Option_GroupBox_Index_2_Index_Mode_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_2_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_Index_Mode.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_2_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_Index_Mode.Left + 150)

                        ' This is a one-line text, so the width of 350 sits between the 300 of
                        ' Index_Timer and the 450 of H_Size.
                        dtTool_Msg_Width = 350

                        dtTool_Msg =
                            "*[新規インデックス登録時の編集情報を設定します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' H_Size is summed four levels deep: panel, Index_2 group box, Index_Mode,
                    ' then H_Size.
                    Case Is = "Friend_Option_GroupBox_Index_2_H_Size_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_2_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2.Top)
                        ' H_Size, W_Size and ALL_Update also add Index_Mode's Top and Left.
                        ' These offsets hold only while those group boxes sit inside
                        ' Friend_Option_GroupBox_Index_2_Index_Mode. Moving one out in the
                        ' designer misplaces its tip.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_Index_Mode.Top)
                        ' Example: form Top 100, panel 40, Index_2 box 10, Index_Mode 30 and
                        ' H_Size 25 give 100+40+10+30+25-24 = 181.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_H_Size.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_2_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_Index_Mode.Left)
                        ' H_Size shifts 100 px, W_Size 150 and ALL_Update 170. The three nested
                        ' tips do not line up in one column even when their boxes do.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_H_Size.Left + 100)

                        ' The width of 450 suits the longer second line listing the four size
                        ' choices.
                        dtTool_Msg_Width = 450

                        dtTool_Msg =
                            "*[新規インデックス登録時の縦サイズを設定します。]" & ControlChars.CrLf &
                            " [○Ｓサイズ、○Ｍサイズ、○Ｌサイズ、○Ｘサイズから選択します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' W_Size uses the same four-level chain and -24 rise as H_Size. Only its
                    ' horizontal offset and width differ.
                    Case Is = "Friend_Option_GroupBox_Index_2_W_Size_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_2_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_Index_Mode.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_W_Size.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_2_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_Index_Mode.Left)
                        ' Example: form Left 200, panel 0, Index_2 box 10, Index_Mode 15 and
                        ' W_Size Left 5 give 200+0+10+15+5+150 = 380.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_W_Size.Left + 150)

                        dtTool_Msg_Width = 400

                        dtTool_Msg =
                            "*[新規インデックス登録時の横サイズを設定します。]" & ControlChars.CrLf &
                            " [○自動割り当て、○固定サイズ（サイズ設定）から選択します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' ALL_Update is the third box reached through Index_Mode. Its tip sits lower
                    ' and further right than those of H_Size and W_Size.
                    Case Is = "Friend_Option_GroupBox_Index_2_ALL_Update_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_2_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_Index_Mode.Top)
                        ' ALL_Update also uses -10 rather than -24, and shifts 170 px right.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_ALL_Update.Top - 10)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_2_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_Index_Mode.Left)
                        ' Example with the same Lefts as above and ALL_Update Left 5:
                        ' 200+0+10+15+5+170 = 400.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_ALL_Update.Left + 170)

                        dtTool_Msg_Width = 380

                        dtTool_Msg =
                            "*[新規インデックス登録時のサイズを全ての登録済インデックスに設定します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' The checkbox tip reaches one level deeper than any other case, through
                    ' ALL_Update to the checkbox itself.
                    Case Is = "Friend_Index_ALL_Update_CheckBox_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_2_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_Index_Mode.Top)
                        ' ALL_Update's Top is added here with no offset. The -10 in the ALL_Update
                        ' case applies only to that case's own tip.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_ALL_Update.Top)
                        ' Five levels are summed here: Index_2 panel, Index_2 group box,
                        ' Index_Mode, ALL_Update, then the checkbox. The +20 below puts the
                        ' tip 20 px below the checkbox's top.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Index_ALL_Update_CheckBox.Top)
                        ' Each CShort step converts its own running sum. An intermediate total
                        ' outside Short range throws even if a later term would bring it back in
                        ' range.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + 20)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_2_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_Index_Mode.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_ALL_Update.Left)
                        ' Example: form Left 200, then Lefts 0, 10, 15 and 5, and a checkbox Left
                        ' of 20 give 200+0+10+15+5+20+75 = 325.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Index_ALL_Update_CheckBox.Left + 75)

                        ' The width of 350 covers the first line, which is the longer of the two.
                        dtTool_Msg_Width = 350

                        ' The line break falls mid-sentence, so the tip shows two lines and
                        ' the width is set for the first, longer one.
                        dtTool_Msg =
                            "*[チェックされますとオプション設定終了時クローズ時に" & ControlChars.CrLf &
                            " 全ての登録済インデックスに反映します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' The Font box is summed as a direct child of GroupBox_Index_2, as Index_Timer
                    ' is, not through Index_Mode.
                    Case Is = "Friend_Option_GroupBox_Index_2_Font_MouseHover"

                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Index_2_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2.Top)
                        ' Example: form Top 100, panel 40, Index_2 box 10, Font Top 200 and Font
                        ' Height 80 give 100+40+10+200+80-10 = 420. The tip sits below the box
                        ' rather than above it.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_Font.Top)
                        ' Both Top and Height of the Font group box are added, so the tip is
                        ' anchored 10 px above that box's bottom edge. Index_Mode is not part
                        ' of this chain.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Index_2_Font.Height - 10)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Index_2_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2.Left)
                        ' The Left shift here is 50 px, the smallest fixed horizontal offset in
                        ' this handler.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Index_2_Font.Left + 50)

                        ' Width 380 is set for the first of the two lines below.
                        dtTool_Msg_Width = 380

                        dtTool_Msg =
                            "*[インデックスのフォントサイズとインデックスの縦サイズで" & ControlChars.CrLf &
                            " 表示情報の微調整します。]"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    '***** Unused_Panel
                    Case Is = "Friend_Option_GroupBox_Unused_Index_Size_MouseHover"

                        ' Unused-panel tips also rise 24 px, but shift only 100 px right of
                        ' each group box's left edge.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_Panel.Top)
                        ' Unused tips use Friend_Option_Unused_Panel and
                        ' Friend_Option_Unused_GroupBox as their first two levels.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_GroupBox.Top)
                        ' Example: form Top 100, panel 40, Unused_GroupBox 20 and Index_Size Top
                        ' 30 give 100+40+20+30-24 = 166.
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Unused_Index_Size.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_GroupBox.Left)
                        ' Example: form Left 200, panel 0, Unused_GroupBox 10 and Index_Size Left
                        ' 5 give 200+0+10+5+100 = 315.
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Unused_Index_Size.Left + 100)

                        dtTool_Msg_Width = 300

                        dtTool_Msg =
                            "*[未使用インデックスのサイズを設定します。"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Mode repeats the Index_Size chain, offsets and 300 px width. Only the box
                    ' read in the last step changes.
                    Case Is = "Friend_Option_GroupBox_Unused_Index_Mode_MouseHover"
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_GroupBox.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Unused_Index_Mode.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_GroupBox.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Unused_Index_Mode.Left + 100)

                        dtTool_Msg_Width = 300

                        dtTool_Msg =
                            "*[未使用インデックスの表示方法を設定します。"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Text uses the same chain. Its width of 350 is the only one in the Unused
                    ' group that is not 300.
                    Case Is = "Friend_Option_GroupBox_Unused_Index_Text_MouseHover"
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_GroupBox.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Unused_Index_Text.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_GroupBox.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Unused_Index_Text.Left + 100)

                        dtTool_Msg_Width = 350

                        dtTool_Msg =
                            "*[未使用インデックスのテキスト表示を設定します。"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Color uses the same chain and offsets as the other Unused group boxes.
                    Case Is = "Friend_Option_GroupBox_Unused_Index_Color_MouseHover"
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_GroupBox.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Unused_Index_Color.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_GroupBox.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Unused_Index_Color.Left + 100)

                        dtTool_Msg_Width = 300

                        dtTool_Msg =
                            "*[未使用インデックスのカラーを設定します。"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Icon uses the same chain and offsets, with a 300 px width.
                    Case Is = "Friend_Option_GroupBox_Unused_Index_Icon_MouseHover"
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_GroupBox.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Unused_Index_Icon.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_GroupBox.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Unused_Index_Icon.Left + 100)

                        dtTool_Msg_Width = 300

                        dtTool_Msg =
                            "*[未使用インデックスのアイコンを設定します。"

                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Image is the last case. A key that matches none of the cases above falls out
                    ' of the Select with no tip shown.
                    Case Is = "Friend_Option_GroupBox_Unused_Index_Image_MouseHover"
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_Panel.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_Unused_GroupBox.Top)
                        dtTool_Msg_Top = CShort(dtTool_Msg_Top + Friend_Option_GroupBox_Unused_Index_Image.Top - 24)

                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_Panel.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_Unused_GroupBox.Left)
                        dtTool_Msg_Left = CShort(dtTool_Msg_Left + Friend_Option_GroupBox_Unused_Index_Image.Left + 100)

                        dtTool_Msg_Width = 300

                        dtTool_Msg =
                            "*[未使用インデックスのイメージを表示します。"

                        ' After this call the handler ends. Nothing in this handler sets
                        ' Friend_Tool_Msg_Timer.Enabled back to True, so another tip appears only
                        ' once the timer is armed again.
                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                End Select
            End If

        End If
    End Sub

End Class
