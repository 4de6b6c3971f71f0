' Per-state colour editing for three index states (Select, Delete and Hold), plus hover hints for
' the menu and colour controls. Each state has an Update button and a Reset button. Update copies
' the state's current Output colour set into the shared dtColor_Form_Input_* variables and opens
' Friend_Option_Color_Sub_Form modally. When dtColor_Form_Return comes back as 0, it copies the
' dtColor_Form_Output_* values into that state's Output set. Reset copies the state's Input set
' back over its Output set. Both then repaint the state's image button as a preview. The hover
' handlers all restart one shared timer after recording which control was hovered.
Partial Public Class Friend_Option_Color_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user edit the Select index colours in the sub form. The handler relies on shared
    ''' module-level variables, not on parameters, so the order matters: stage the inputs, show the
    ''' dialog, then read the outputs.
    ''' </summary>
    Private Sub Friend_Color_Index_Select_Update_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_Index_Select_Update_Button.Click

        ' The dialog position is staged before ShowDialog. The top is a fixed 338, and the left
        ' edge is placed flush with this form's right edge.
        dtColor_Form_Top = 338
        ' Example: with Left 100 and Width 400, the left is 500. CShort accepts only -32768 to
        ' 32767, so a larger sum raises an OverflowException before the dialog opens.
        dtColor_Form_Left = CShort(Me.Left + Me.Width)

        ' The title is staged in the same shared variable by each Update handler, so only the
        ' value set just before ShowDialog is in effect.
        dtColor_Form_Color_Title = "Ｓｅｌｅｃｔインデックス"

        ' The seven background fields (number, name, Color value and the R, G, B and A channels)
        ' are passed as a group. They should stay consistent with each other, because the
        ' copy-back below overwrites all seven together.
        dtColor_Form_Input_Back_Color_No = dtColor_Output_Index_Select_Back_No
        dtColor_Form_Input_Back_Color_Name = dtColor_Output_Index_Select_Back_Name
        dtColor_Form_Input_Back_Color = dtColor_Output_Index_Select_Back
        dtColor_Form_Input_Back_Color_R = dtColor_Output_Index_Select_Back_R
        dtColor_Form_Input_Back_Color_G = dtColor_Output_Index_Select_Back_G
        dtColor_Form_Input_Back_Color_B = dtColor_Output_Index_Select_Back_B
        dtColor_Form_Input_Back_Color_A = dtColor_Output_Index_Select_Back_A

        ' The font colour is staged with the same seven-field layout as the background, so one
        ' dialog serves both.
        dtColor_Form_Input_Font_Color_No = dtColor_Output_Index_Select_Font_No
        dtColor_Form_Input_Font_Color_Name = dtColor_Output_Index_Select_Font_Name
        dtColor_Form_Input_Font_Color = dtColor_Output_Index_Select_Font
        dtColor_Form_Input_Font_Color_R = dtColor_Output_Index_Select_Font_R
        dtColor_Form_Input_Font_Color_G = dtColor_Output_Index_Select_Font_G
        dtColor_Form_Input_Font_Color_B = dtColor_Output_Index_Select_Font_B
        dtColor_Form_Input_Font_Color_A = dtColor_Output_Index_Select_Font_A

        ' ShowDialog blocks until the sub form closes, so everything after this line sees the
        ' values the dialog left in the shared variables.
        Friend_Option_Color_Sub_Form.ShowDialog()
        ' The dialog is disposed right after it closes, and the next Update click shows it again
        ' through the same reference.
        Friend_Option_Color_Sub_Form.Dispose()

        ' Only a return value of 0 commits the edit. Any other value leaves the Select Output
        ' colours and the preview button exactly as they were.
        If dtColor_Form_Return = 0 Then

            ' The background set is copied field by field. Skipping a field would leave, for
            ' example, the name describing one colour while the Color value holds another.
            dtColor_Output_Index_Select_Back_No = dtColor_Form_Output_Back_Color_No
            dtColor_Output_Index_Select_Back_Name = dtColor_Form_Output_Back_Color_Name
            dtColor_Output_Index_Select_Back = dtColor_Form_Output_Back_Color
            dtColor_Output_Index_Select_Back_R = dtColor_Form_Output_Back_Color_R
            dtColor_Output_Index_Select_Back_G = dtColor_Form_Output_Back_Color_G
            dtColor_Output_Index_Select_Back_B = dtColor_Form_Output_Back_Color_B
            dtColor_Output_Index_Select_Back_A = dtColor_Form_Output_Back_Color_A

            dtColor_Output_Index_Select_Font_No = dtColor_Form_Output_Font_Color_No
            dtColor_Output_Index_Select_Font_Name = dtColor_Form_Output_Font_Color_Name
            dtColor_Output_Index_Select_Font = dtColor_Form_Output_Font_Color
            dtColor_Output_Index_Select_Font_R = dtColor_Form_Output_Font_Color_R
            dtColor_Output_Index_Select_Font_G = dtColor_Form_Output_Font_Color_G
            dtColor_Output_Index_Select_Font_B = dtColor_Form_Output_Font_Color_B
            dtColor_Output_Index_Select_Font_A = dtColor_Form_Output_Font_Color_A

            ' The preview button is repainted only inside the commit branch, so its appearance
            ' always matches the stored Output colours.
            Friend_Color_Index_Select_Image_Button.BackColor = dtColor_Output_Index_Select_Back
            Friend_Color_Index_Select_Image_Button.ForeColor = dtColor_Output_Index_Select_Font

        End If

    End Sub

    ''' <summary>
    ''' Restores the Select colours to the Input set. Nothing in this file changes the Input set, so
    ''' pressing Reset repeatedly gives the same result each time. No dialog is involved, and the
    ''' change takes effect immediately.
    ''' </summary>
    Private Sub Friend_Color_Index_Select_Reset_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_Index_Select_Reset_Button.Click

        ' The copy runs Input to Output, the opposite direction from the staging in the Update
        ' handler.
        dtColor_Output_Index_Select_Back_No = dtColor_Input_Index_Select_Back_No
        dtColor_Output_Index_Select_Back_Name = dtColor_Input_Index_Select_Back_Name
        dtColor_Output_Index_Select_Back = dtColor_Input_Index_Select_Back
        dtColor_Output_Index_Select_Back_R = dtColor_Input_Index_Select_Back_R
        dtColor_Output_Index_Select_Back_G = dtColor_Input_Index_Select_Back_G
        dtColor_Output_Index_Select_Back_B = dtColor_Input_Index_Select_Back_B
        dtColor_Output_Index_Select_Back_A = dtColor_Input_Index_Select_Back_A

        dtColor_Output_Index_Select_Font_No = dtColor_Input_Index_Select_Font_No
        dtColor_Output_Index_Select_Font_Name = dtColor_Input_Index_Select_Font_Name
        dtColor_Output_Index_Select_Font = dtColor_Input_Index_Select_Font
        dtColor_Output_Index_Select_Font_R = dtColor_Input_Index_Select_Font_R
        dtColor_Output_Index_Select_Font_G = dtColor_Input_Index_Select_Font_G
        dtColor_Output_Index_Select_Font_B = dtColor_Input_Index_Select_Font_B
        dtColor_Output_Index_Select_Font_A = dtColor_Input_Index_Select_Font_A

        ' The preview is repainted so the button shows the restored colours straight away.
        Friend_Color_Index_Select_Image_Button.BackColor = dtColor_Output_Index_Select_Back
        Friend_Color_Index_Select_Image_Button.ForeColor = dtColor_Output_Index_Select_Font

    End Sub

    ''' <summary>
    ''' Same flow as the Select Update handler, but bound to the Delete index colour set and its own
    ''' title.
    ''' </summary>
    Private Sub Friend_Color_Index_Delete_Update_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_Index_Delete_Update_Button.Click

        ' The same fixed top of 338 and right-edge alignment are used here, so all three index
        ' dialogs open in the same place.
        dtColor_Form_Top = 338
        dtColor_Form_Left = CShort(Me.Left + Me.Width)

        ' The Delete title replaces whatever title a previous Update click left in the shared
        ' variable.
        dtColor_Form_Color_Title = "Ｄｅｌｅｔｅインデックス"

        ' The dialog starts from the current Delete Output colours, so a second edit begins from
        ' the last committed choice, not from the Input set.
        dtColor_Form_Input_Back_Color_No = dtColor_Output_Index_Delete_Back_No
        dtColor_Form_Input_Back_Color_Name = dtColor_Output_Index_Delete_Back_Name
        dtColor_Form_Input_Back_Color = dtColor_Output_Index_Delete_Back
        dtColor_Form_Input_Back_Color_R = dtColor_Output_Index_Delete_Back_R
        dtColor_Form_Input_Back_Color_G = dtColor_Output_Index_Delete_Back_G
        dtColor_Form_Input_Back_Color_B = dtColor_Output_Index_Delete_Back_B
        dtColor_Form_Input_Back_Color_A = dtColor_Output_Index_Delete_Back_A

        dtColor_Form_Input_Font_Color_No = dtColor_Output_Index_Delete_Font_No
        dtColor_Form_Input_Font_Color_Name = dtColor_Output_Index_Delete_Font_Name
        dtColor_Form_Input_Font_Color = dtColor_Output_Index_Delete_Font
        dtColor_Form_Input_Font_Color_R = dtColor_Output_Index_Delete_Font_R
        dtColor_Form_Input_Font_Color_G = dtColor_Output_Index_Delete_Font_G
        dtColor_Form_Input_Font_Color_B = dtColor_Output_Index_Delete_Font_B
        dtColor_Form_Input_Font_Color_A = dtColor_Output_Index_Delete_Font_A

        Friend_Option_Color_Sub_Form.ShowDialog()
        Friend_Option_Color_Sub_Form.Dispose()

        ' The same 0-means-commit rule applies. A cancelled dialog leaves the Delete colours
        ' untouched.
        If dtColor_Form_Return = 0 Then

            dtColor_Output_Index_Delete_Back_No = dtColor_Form_Output_Back_Color_No
            dtColor_Output_Index_Delete_Back_Name = dtColor_Form_Output_Back_Color_Name
            dtColor_Output_Index_Delete_Back = dtColor_Form_Output_Back_Color
            dtColor_Output_Index_Delete_Back_R = dtColor_Form_Output_Back_Color_R
            dtColor_Output_Index_Delete_Back_G = dtColor_Form_Output_Back_Color_G
            dtColor_Output_Index_Delete_Back_B = dtColor_Form_Output_Back_Color_B
            dtColor_Output_Index_Delete_Back_A = dtColor_Form_Output_Back_Color_A

            dtColor_Output_Index_Delete_Font_No = dtColor_Form_Output_Font_Color_No
            dtColor_Output_Index_Delete_Font_Name = dtColor_Form_Output_Font_Color_Name
            dtColor_Output_Index_Delete_Font = dtColor_Form_Output_Font_Color
            dtColor_Output_Index_Delete_Font_R = dtColor_Form_Output_Font_Color_R
            dtColor_Output_Index_Delete_Font_G = dtColor_Form_Output_Font_Color_G
            dtColor_Output_Index_Delete_Font_B = dtColor_Form_Output_Font_Color_B
            dtColor_Output_Index_Delete_Font_A = dtColor_Form_Output_Font_Color_A

            ' The Delete preview button reflects the newly committed colours.
            Friend_Color_Index_Delete_Image_Button.BackColor = dtColor_Output_Index_Delete_Back
            Friend_Color_Index_Delete_Image_Button.ForeColor = dtColor_Output_Index_Delete_Font

        End If

    End Sub

    ''' <summary>
    ''' Resets only the Delete colours. The Select and Hold sets are not touched.
    ''' </summary>
    Private Sub Friend_Color_Index_Delete_Reset_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_Index_Delete_Reset_Button.Click

        dtColor_Output_Index_Delete_Back_No = dtColor_Input_Index_Delete_Back_No
        dtColor_Output_Index_Delete_Back_Name = dtColor_Input_Index_Delete_Back_Name
        dtColor_Output_Index_Delete_Back = dtColor_Input_Index_Delete_Back
        dtColor_Output_Index_Delete_Back_R = dtColor_Input_Index_Delete_Back_R
        dtColor_Output_Index_Delete_Back_G = dtColor_Input_Index_Delete_Back_G
        dtColor_Output_Index_Delete_Back_B = dtColor_Input_Index_Delete_Back_B
        dtColor_Output_Index_Delete_Back_A = dtColor_Input_Index_Delete_Back_A

        dtColor_Output_Index_Delete_Font_No = dtColor_Input_Index_Delete_Font_No
        dtColor_Output_Index_Delete_Font_Name = dtColor_Input_Index_Delete_Font_Name
        dtColor_Output_Index_Delete_Font = dtColor_Input_Index_Delete_Font
        dtColor_Output_Index_Delete_Font_R = dtColor_Input_Index_Delete_Font_R
        dtColor_Output_Index_Delete_Font_G = dtColor_Input_Index_Delete_Font_G
        dtColor_Output_Index_Delete_Font_B = dtColor_Input_Index_Delete_Font_B
        dtColor_Output_Index_Delete_Font_A = dtColor_Input_Index_Delete_Font_A

        ' The preview is repainted from the restored Output values.
        Friend_Color_Index_Delete_Image_Button.BackColor = dtColor_Output_Index_Delete_Back
        Friend_Color_Index_Delete_Image_Button.ForeColor = dtColor_Output_Index_Delete_Font

    End Sub

    ''' <summary>
    ''' Same flow as the other Update handlers, bound to the Hold index colour set.
    ''' </summary>
    Private Sub Friend_Color_Index_Hold_Update_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_Index_Hold_Update_Button.Click

        dtColor_Form_Top = 338
        dtColor_Form_Left = CShort(Me.Left + Me.Width)

        ' The Hold title is staged for this dialog opening.
        dtColor_Form_Color_Title = "Ｈｏｌｄインデックス"

        ' The dialog starts from the current Hold Output colours.
        dtColor_Form_Input_Back_Color_No = dtColor_Output_Index_Hold_Back_No
        dtColor_Form_Input_Back_Color_Name = dtColor_Output_Index_Hold_Back_Name
        dtColor_Form_Input_Back_Color = dtColor_Output_Index_Hold_Back
        dtColor_Form_Input_Back_Color_R = dtColor_Output_Index_Hold_Back_R
        dtColor_Form_Input_Back_Color_G = dtColor_Output_Index_Hold_Back_G
        dtColor_Form_Input_Back_Color_B = dtColor_Output_Index_Hold_Back_B
        dtColor_Form_Input_Back_Color_A = dtColor_Output_Index_Hold_Back_A

        dtColor_Form_Input_Font_Color_No = dtColor_Output_Index_Hold_Font_No
        dtColor_Form_Input_Font_Color_Name = dtColor_Output_Index_Hold_Font_Name
        dtColor_Form_Input_Font_Color = dtColor_Output_Index_Hold_Font
        dtColor_Form_Input_Font_Color_R = dtColor_Output_Index_Hold_Font_R
        dtColor_Form_Input_Font_Color_G = dtColor_Output_Index_Hold_Font_G
        dtColor_Form_Input_Font_Color_B = dtColor_Output_Index_Hold_Font_B
        dtColor_Form_Input_Font_Color_A = dtColor_Output_Index_Hold_Font_A

        ' The dialog is shown modally and then disposed, exactly as in the other Update handlers.
        Friend_Option_Color_Sub_Form.ShowDialog()
        Friend_Option_Color_Sub_Form.Dispose()

        ' The Hold Output colours change only when the dialog reports 0.
        If dtColor_Form_Return = 0 Then

            dtColor_Output_Index_Hold_Back_No = dtColor_Form_Output_Back_Color_No
            dtColor_Output_Index_Hold_Back_Name = dtColor_Form_Output_Back_Color_Name
            dtColor_Output_Index_Hold_Back = dtColor_Form_Output_Back_Color
            dtColor_Output_Index_Hold_Back_R = dtColor_Form_Output_Back_Color_R
            dtColor_Output_Index_Hold_Back_G = dtColor_Form_Output_Back_Color_G
            dtColor_Output_Index_Hold_Back_B = dtColor_Form_Output_Back_Color_B
            dtColor_Output_Index_Hold_Back_A = dtColor_Form_Output_Back_Color_A

            dtColor_Output_Index_Hold_Font_No = dtColor_Form_Output_Font_Color_No
            dtColor_Output_Index_Hold_Font_Name = dtColor_Form_Output_Font_Color_Name
            dtColor_Output_Index_Hold_Font = dtColor_Form_Output_Font_Color
            dtColor_Output_Index_Hold_Font_R = dtColor_Form_Output_Font_Color_R
            dtColor_Output_Index_Hold_Font_G = dtColor_Form_Output_Font_Color_G
            dtColor_Output_Index_Hold_Font_B = dtColor_Form_Output_Font_Color_B
            dtColor_Output_Index_Hold_Font_A = dtColor_Form_Output_Font_Color_A

            ' The Hold preview button reflects the committed colours.
            Friend_Color_Index_Hold_Image_Button.BackColor = dtColor_Output_Index_Hold_Back
            Friend_Color_Index_Hold_Image_Button.ForeColor = dtColor_Output_Index_Hold_Font

        End If

    End Sub

    ''' <summary>
    ''' Resets only the Hold colours, copying the Input set over the Output set.
    ''' </summary>
    Private Sub Friend_Color_Index_Hold_Reset_Button_Click(sender As Object, e As EventArgs) Handles Friend_Color_Index_Hold_Reset_Button.Click

        dtColor_Output_Index_Hold_Back_No = dtColor_Input_Index_Hold_Back_No
        dtColor_Output_Index_Hold_Back_Name = dtColor_Input_Index_Hold_Back_Name
        dtColor_Output_Index_Hold_Back = dtColor_Input_Index_Hold_Back
        dtColor_Output_Index_Hold_Back_R = dtColor_Input_Index_Hold_Back_R
        dtColor_Output_Index_Hold_Back_G = dtColor_Input_Index_Hold_Back_G
        dtColor_Output_Index_Hold_Back_B = dtColor_Input_Index_Hold_Back_B
        dtColor_Output_Index_Hold_Back_A = dtColor_Input_Index_Hold_Back_A

        dtColor_Output_Index_Hold_Font_No = dtColor_Input_Index_Hold_Font_No
        dtColor_Output_Index_Hold_Font_Name = dtColor_Input_Index_Hold_Font_Name
        dtColor_Output_Index_Hold_Font = dtColor_Input_Index_Hold_Font
        dtColor_Output_Index_Hold_Font_R = dtColor_Input_Index_Hold_Font_R
        dtColor_Output_Index_Hold_Font_G = dtColor_Input_Index_Hold_Font_G
        dtColor_Output_Index_Hold_Font_B = dtColor_Input_Index_Hold_Font_B
        dtColor_Output_Index_Hold_Font_A = dtColor_Input_Index_Hold_Font_A

        ' The preview is repainted so the button matches the restored colours.
        Friend_Color_Index_Hold_Image_Button.BackColor = dtColor_Output_Index_Hold_Back
        Friend_Color_Index_Hold_Image_Button.ForeColor = dtColor_Output_Index_Hold_Font

    End Sub

    ''' <summary>
    ''' Every hover handler below follows the same four steps: stop the timer, record a key naming
    ''' the hovered control, reload the interval and start the timer again. Moving between controls
    ''' therefore restarts the countdown, and only the most recently hovered control is recorded.
    ''' </summary>
    Private Sub Friend_Menu_初期設定_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_初期設定_Button.MouseHover
        ' Disabling the timer before re-enabling it restarts the countdown from zero, so a pending
        ' tick for an earlier control does not fire early.
        Friend_Tool_Msg_Timer.Enabled = False
        ' The key string is the handler's own name, which gives each hovered control a distinct
        ' value in dtTool_Mouse_Select.
        dtTool_Mouse_Select = "Friend_Menu_初期設定_Button_MouseHover"
        ' The interval is re-read from dtTool_Msg_Interval_Time on every hover, so a changed delay
        ' applies from the next hover onward. A WinForms Timer rejects intervals below 1 with an
        ' ArgumentOutOfRangeException.
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        ' Enabling the timer starts the countdown using the interval just set.
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the menu's close button.
    ''' </summary>
    Private Sub Friend_Menu_閉じる_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_閉じる_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_閉じる_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the menu's apply button.
    ''' </summary>
    Private Sub Friend_Menu_反映_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_反映_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_反映_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' The recorded key spells Form_Color after this handler's name, while the control it handles
    ''' is named Friend_Color_GroupBox_Fome_Color.
    ''' </summary>
    Private Sub Friend_Color_GroupBox_Form_Color_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_GroupBox_Fome_Color.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_GroupBox_Form_Color_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the form colour preview button.
    ''' </summary>
    Private Sub Friend_Color_Form_Image_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_Form_Image_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_Form_Image_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the form colour Update button.
    ''' </summary>
    Private Sub Friend_Color_Form_Update_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_Form_Update_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_Form_Update_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the colour menu group box.
    ''' </summary>
    Private Sub Friend_Color_GroupBox_Color_Menu_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_GroupBox_Color_Menu.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_GroupBox_Color_Menu_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the menu colour Update button.
    ''' </summary>
    Private Sub Friend_Color_Menu_Update_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_Menu_Update_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_Menu_Update_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the menu colour Reset button.
    ''' </summary>
    Private Sub Friend_Color_Menu_Reset_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_Menu_Reset_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_Menu_Reset_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the menu colour preview button.
    ''' </summary>
    Private Sub Friend_Color_Menu_Image_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_Menu_Image_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_Menu_Image_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the colour index group box.
    ''' </summary>
    Private Sub Friend_Color_GroupBox_Color_Index_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_GroupBox_Color_Index.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_GroupBox_Color_Index_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the folder colour group box.
    ''' </summary>
    Private Sub Friend_Color_GroupBox_Color_Folder_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_GroupBox_Color_Folder.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_GroupBox_Color_Folder_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the folder index Update button.
    ''' </summary>
    Private Sub Friend_Color_Index_Folder_Update_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_Index_Folder_Update_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_Index_Folder_Update_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the folder index Reset button.
    ''' </summary>
    Private Sub Friend_Color_Index_Folder_Reset_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_Index_Folder_Reset_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_Index_Folder_Reset_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the folder index preview button.
    ''' </summary>
    Private Sub Friend_Color_Index_Folder_Image_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_Index_Folder_Image_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_Index_Folder_Image_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the file colour group box.
    ''' </summary>
    Private Sub Friend_Color_GroupBox_Color_File_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_GroupBox_Color_File.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_GroupBox_Color_File_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the short colour group box.
    ''' </summary>
    Private Sub Friend_Color_GroupBox_Color_Short_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_GroupBox_Color_Short.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_GroupBox_Color_Short_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same restart pattern, recording a key for the select colour group box.
    ''' </summary>
    Private Sub Friend_Color_GroupBox_Color_Select_MouseHover(sender As Object, e As EventArgs) Handles Friend_Color_GroupBox_Color_Select.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Color_GroupBox_Color_Select_MouseHover"
        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

End Class
