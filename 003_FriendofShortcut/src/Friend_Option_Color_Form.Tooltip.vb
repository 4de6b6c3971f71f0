' Shows a hover message beside a control of the color settings form once the mouse pointer has
' rested; the tick handler checks this by sampling the cursor position three times, 300 ms apart.
' The string in dtTool_Mouse_Select names the hovered control. Each matching Case builds a screen
' position by adding the form's Top and Left to the offsets of the control and its containers,
' then sets a width and a message text. Those values go into dtTool_Msg_Top, dtTool_Msg_Left,
' dtTool_Msg_Width and dtTool_Msg before Friend_Tool_Message_Form.Friend_Tool_Messages_Control is
' called with no arguments. The handler turns the timer off and never turns it back on, so
' something else must enable it before another message can appear.
Partial Public Class Friend_Option_Color_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick decides whether the pointer has stayed on one pixel for about 600 ms and, if so,
    ''' shows the message for the control whose key is in dtTool_Mouse_Select.
    ''' </summary>
    Private Sub Friend_Tool_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Timer.Tick
        ' Disabling the timer first stops a second tick from arriving during the sleeps below, so
        ' this handler runs once for each time a hover arms the timer.
        Friend_Tool_Msg_Timer.Enabled = False
        ' The pointer position is kept in dtTool_Mouse_Point so the later samples can be compared
        ' with it; Point equality is exact, so a single pixel of movement counts as a move.
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)
        ' Thread.Sleep blocks the thread running this handler for 300 ms, so nothing else is
        ' processed on that thread during the wait.
        Threading.Thread.Sleep(300)
        ' If the pointer has moved by the first check, the handler runs to its end and shows
        ' nothing, and the timer stays off until something enables it again.
        If dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y) Then
            Threading.Thread.Sleep(300)
            ' A second identical check means the pointer must be on the same pixel at all three
            ' samples, about 600 ms in all; movement away and back between samples is not seen.
            If dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y) Then
                ' Positions start from the form's top-left corner in screen coordinates, and each
                ' Case adds the Top and Left of the containers and the control, which are relative
                ' to their parents.
                dtTool_Msg_Top = Me.Top
                dtTool_Msg_Left = Me.Left
                ' The whole key string is compared against each Case; a key that matches none
                ' leaves the computed top and left unused and shows nothing.
                Select Case dtTool_Mouse_Select
                    ' Header buttons add the panel offset, the button offset and the button
                    ' height, which puts the message just under the button's lower edge and
                    ' aligned with its left edge; for example, form Top 200, panel Top 0, button
                    ' Top 8 and Height 30 give a message top of 238.
                    Case "Friend_Menu_初期設定_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Form_Hdr_Panel.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Menu_初期設定_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Menu_初期設定_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Form_Hdr_Panel.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Menu_初期設定_Button.Left
                        ' Each message gets its own width to fit its text; this one-line text gets
                        ' 300.
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[初期化] カラー設定値を初期設定します。"
                        ' The call takes no arguments, so the top, left, width and text assigned
                        ' above are the only input this Case prepares for it.
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Same layout as the initialize button, with a wider box for the longer text.
                    Case "Friend_Menu_閉じる_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Form_Hdr_Panel.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Menu_閉じる_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Menu_閉じる_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Form_Hdr_Panel.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Menu_閉じる_Button.Left
                        dtTool_Msg_Width = 340
                        dtTool_Msg = "*[Cancel] カラー設定をキャンセルして閉じます。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    Case "Friend_Menu_反映_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Form_Hdr_Panel.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Menu_反映_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Menu_反映_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Form_Hdr_Panel.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Menu_反映_Button.Left
                        dtTool_Msg_Width = 360
                        dtTool_Msg = "*[反映] 編集されたカラー設定を反映して閉じます。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' For the form color group, the -16 puts the message 16 pixels above the inner
                    ' group box's top, and the +100 starts it 100 pixels in from the box's left
                    ' edge.
                    Case "Friend_Color_GroupBox_Form_Color_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Form.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Fome_Color.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + -16
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Form.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Fome_Color.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + 100
                        dtTool_Msg_Width = 400
                        ' vbNewLine splits the text into two lines, and the width of 400 is set
                        ' for the longer second line.
                        dtTool_Msg = "*[フォームカラーを選択します。" & vbNewLine _
                            & "*[その他] [編集]をクリックしてフォームカラーを設定します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Image buttons add no height, so the message top lines up with the button's
                    ' top, and its left is the button's right edge less 100; a button at Left 20
                    ' and Width 200 inside a group at Left 10 gives form Left plus 130.
                    Case "Friend_Color_Form_Image_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Form.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Form_Image_Button.Top
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Form.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Form_Image_Button.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Form_Image_Button.Width - 100
                        dtTool_Msg_Width = 340
                        dtTool_Msg = "*[フォームのカラーイメージが表示されます。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' The message goes to the right of the update button: its left edge is the
                    ' button's right edge plus a 10 pixel gap, and its top is level with the
                    ' button's top.
                    Case "Friend_Color_Form_Update_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Form.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Form_Update_Button.Top
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Form.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Form_Update_Button.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Form_Update_Button.Width
                        dtTool_Msg_Left = dtTool_Msg_Left + 10
                        dtTool_Msg_Width = 340
                        dtTool_Msg = "*[フォームのカラーを編集します。]" & vbNewLine _
                            & "*[編集] カラー編集メニューが表示されます。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' As with the form color group, the negative offset puts the message above the
                    ' inner group box, here by 10 pixels, and the +100 moves it right.
                    Case "Friend_Color_GroupBox_Color_Menu_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Menu.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Sub_Color_Menu.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + -10
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Form.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Sub_Color_Menu.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + 100
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[フォームのメニューカラーを編集します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' A button inside two nested group boxes adds both group offsets and then the
                    ' button's own top and height, so the message sits below the button and starts
                    ' at its left edge.
                    Case "Friend_Color_Menu_Update_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Menu.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Sub_Color_Menu.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Menu_Update_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Menu_Update_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Form.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Sub_Color_Menu.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Menu_Update_Button.Left
                        dtTool_Msg_Width = 340
                        dtTool_Msg = "*[フォームのメニューカラーを編集します。]" & vbNewLine _
                            & "*[編集] カラー編集メニューが表示されます。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Placement is the same as for the update button above; only the width and the
                    ' restore text differ.
                    Case "Friend_Color_Menu_Reset_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Menu.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Sub_Color_Menu.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Menu_Reset_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Menu_Reset_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Form.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Sub_Color_Menu.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Menu_Reset_Button.Left
                        dtTool_Msg_Width = 340
                        dtTool_Msg = "*[元に戻す] フォームのメニューカラーを元に戻します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Like the form image button, the message is level with the button's top and
                    ' starts 100 pixels left of the button's right edge.
                    Case "Friend_Color_Menu_Image_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Menu.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Menu_Image_Button.Top
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Form.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Menu_Image_Button.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Menu_Image_Button.Width - 100
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[フォームのメニューカラーを表示します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Index group boxes use a 10 pixel lift and a 150 pixel shift right from the
                    ' group's left edge, instead of the 100 used by the upper groups.
                    Case "Friend_Color_GroupBox_Color_Index_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Index.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + -10
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Index.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + 150
                        dtTool_Msg_Width = 340
                        dtTool_Msg = "*[インデックスカラーを編集します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' The folder box sits inside the index group here, so both group offsets are
                    ' added before the same -10 and +150 adjustments.
                    Case "Friend_Color_GroupBox_Color_Folder_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Index.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Folder.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + -10
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Index.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Folder.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + 150
                        dtTool_Msg_Width = 340
                        dtTool_Msg = "*[フォルダーインデックスのカラーを編集します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' The folder update and reset buttons put the message under the button,
                    ' starting at its left edge, with both group box offsets added first.
                    Case "Friend_Color_Index_Folder_Update_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Index.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Folder.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Index_Folder_Update_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Index_Folder_Update_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Index.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Folder.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Index_Folder_Update_Button.Left
                        dtTool_Msg_Width = 340
                        dtTool_Msg = "*[フォルダーインデックスのカラーを編集します。]" & vbNewLine _
                            & "*[編集] カラー編集メニューが表示されます。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' A width of 400 gives room for the longer restore text for folder indexes.
                    Case "Friend_Color_Index_Folder_Reset_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Index.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Folder.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Index_Folder_Reset_Button.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Index_Folder_Reset_Button.Height
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Index.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Folder.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Index_Folder_Reset_Button.Left
                        dtTool_Msg_Width = 400
                        dtTool_Msg = "*[元に戻す] フォルダーインデックスのカラーを元に戻します。"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' The image button's Top and Left are added directly to the index group's
                    ' offsets, with no folder box offset between them.
                    Case "Friend_Color_Index_Folder_Image_Button_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Index.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_Index_Folder_Image_Button.Top
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Index.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Index_Folder_Image_Button.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_Index_Folder_Image_Button.Width - 100
                        dtTool_Msg_Width = 400
                        dtTool_Msg = "*[フォルダーインデックスのイメージを表示します。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' The file, shortcut, select, delete and hold cases share one layout: the
                    ' index group offset plus the inner box offset, then -10 and +150, with a
                    ' width of 450 for the two-line text.
                    Case "Friend_Color_GroupBox_Color_File_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Index.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_File.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + -10
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Index.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_File.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + 150
                        dtTool_Msg_Width = 450
                        dtTool_Msg = "*[ファイルインデックスのカラーを編集します。]" & vbNewLine _
                            & "*[メニューについてはフォルダーインデックスのメニューと同様です。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Placement is the same as for the file index box, read from the shortcut
                    ' box's own offsets.
                    Case "Friend_Color_GroupBox_Color_Short_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Index.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Short.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + -10
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Index.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Short.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + 150
                        dtTool_Msg_Width = 450
                        dtTool_Msg = "*[ショートカットインデックスのカラーを編集します。]" & vbNewLine _
                            & "*[メニューについてはフォルダーインデックスのメニューと同様です。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Placement is the same as for the file index box, read from the select box's
                    ' offsets.
                    Case "Friend_Color_GroupBox_Color_Select_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Index.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Select.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + -10
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Index.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Select.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + 150
                        dtTool_Msg_Width = 450
                        dtTool_Msg = "*[選択インデックスのカラーを編集します。]" & vbNewLine _
                            & "*[メニューについてはフォルダーインデックスのメニューと同様です。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Placement is the same as for the file index box, read from the delete box's
                    ' offsets.
                    Case "Friend_Color_GroupBox_Color_Delete_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Index.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Delete.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + -10
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Index.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Delete.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + 150
                        dtTool_Msg_Width = 450
                        dtTool_Msg = "*[削除インデックスのカラーを編集します。]" & vbNewLine _
                            & "*[メニューについてはフォルダーインデックスのメニューと同様です。]"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                    ' Placement is the same as for the file index box, read from the hold box's
                    ' offsets.
                    Case "Friend_Color_GroupBox_Color_Hold_MouseHover"
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Index.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + Me.Friend_Color_GroupBox_Color_Hold.Top
                        dtTool_Msg_Top = dtTool_Msg_Top + -10
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Index.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Me.Friend_Color_GroupBox_Color_Hold.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + 150
                        dtTool_Msg_Width = 450
                        dtTool_Msg = "*[ホールドインデックスのカラーを編集します。]" & vbNewLine _
                            & "*[メニューについてはフォルダーインデックスのメニューと同様です。]"
                        ' After this last call the handler ends with the timer still disabled,
                        ' like every other path through it.
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                End Select
            End If
        End If
    End Sub
End Class
