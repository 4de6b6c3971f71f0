' Event handlers of the options form that write each choice into shared variables as soon as it is
' made and preview it on the form. The radio buttons for the unused-list index set its text
' alignment, back colour and icon. Each choice is stored twice: in the dtIndex_Not_Use record and
' as a numeric dtOption_ value. The icon buttons act only while the icon "Yes" radio is checked.
' One handler serves all thirteen Windows folder check boxes and rebuilds the Status of every
' dtWindows_File entry, but only while dtOption_Form_Status is "OPEN". Hover handlers record which
' control is under the mouse and restart Friend_Tool_Msg_Timer, and Alt key shortcuts click the
' page and close buttons.
Partial Public Class Friend_Option_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CheckedChanged fires both when a radio gains the check and when it loses it, so this and
    ''' every radio handler below act only when their own button is now checked. This one sets
    ''' dtOption_Select_49 to 1, and nothing in this class sets it to another value.
    ''' </summary>
    Private Sub Friend_Unused_Index_Close_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Close_RadioButton.CheckedChanged
        If Friend_Unused_Index_Close_RadioButton.Checked = True Then
            dtOption_Select_49 = 1
        End If
    End Sub

    ''' <summary>
    ''' Left alignment is stored as the character "L" in the index record and as 1 in
    ''' dtOption_Non_Use_Text_No, while centre is "C" and 0. The two codes must stay paired when
    ''' either side changes. The preview button takes the matching TextAlign so the form shows the
    ''' result at once.
    ''' </summary>
    Private Sub Friend_Unused_Index_Left_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Left_RadioButton.CheckedChanged
        If Friend_Unused_Index_Left_RadioButton.Checked = True Then
            ' Only two text modes are handled here, "L" and "C".
            dtIndex_Not_Use.Index_Text_Mode = "L"c
            dtOption_Non_Use_Text_No = 1
            Friend_Unused_Index_Button.TextAlign = ContentAlignment.MiddleLeft
        End If
    End Sub

    Private Sub Friend_Unused_Index_Center_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Center_RadioButton.CheckedChanged
        If Friend_Unused_Index_Center_RadioButton.Checked = True Then
            dtIndex_Not_Use.Index_Text_Mode = "C"c
            dtOption_Non_Use_Text_No = 0
            Friend_Unused_Index_Button.TextAlign = ContentAlignment.MiddleCenter
        End If
    End Sub

    ''' <summary>
    ''' The six colour radios share one numbering, written both to Index_Color_No and to
    ''' dtOption_Non_Use_Color_No: MidnightBlue 0, Indigo 1, Navy 2, SlateGray 3, Peru 4, Maroon 5.
    ''' A new colour needs the next free number in both fields and its own handler following this
    ''' pattern.
    ''' </summary>
    Private Sub Friend_Unused_Index_Color_RadioButton_MidnightBlue_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Color_RadioButton_MidnightBlue.CheckedChanged
        If Friend_Unused_Index_Color_RadioButton_MidnightBlue.Checked = True Then
            dtIndex_Not_Use.Index_Color_No = 0
            dtOption_Non_Use_Color_No = 0
            dtIndex_Not_Use.Index_Color = Color.MidnightBlue
            ' The preview reads the colour back from the record rather than from the literal, so
            ' the button shows exactly what was stored.
            Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
        End If
    End Sub

    ''' <summary>
    ''' Indigo is number 1 in the colour sequence.
    ''' </summary>
    Private Sub Friend_Unused_Index_Color_RadioButton_Indigo_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Color_RadioButton_Indigo.CheckedChanged
        If Friend_Unused_Index_Color_RadioButton_Indigo.Checked = True Then
            dtIndex_Not_Use.Index_Color_No = 1
            dtOption_Non_Use_Color_No = 1
            dtIndex_Not_Use.Index_Color = Color.Indigo
            Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
        End If
    End Sub

    ''' <summary>
    ''' Navy is number 2 in the colour sequence.
    ''' </summary>
    Private Sub Friend_Unused_Index_Color_RadioButton_Navy_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Color_RadioButton_Navy.CheckedChanged
        If Friend_Unused_Index_Color_RadioButton_Navy.Checked = True Then
            dtIndex_Not_Use.Index_Color_No = 2
            dtOption_Non_Use_Color_No = 2
            dtIndex_Not_Use.Index_Color = Color.Navy
            Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
        End If
    End Sub

    ''' <summary>
    ''' SlateGray is number 3 in the colour sequence.
    ''' </summary>
    Private Sub Friend_Unused_Index_Color_RadioButton_SlateGray_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Color_RadioButton_SlateGray.CheckedChanged
        If Friend_Unused_Index_Color_RadioButton_SlateGray.Checked = True Then
            dtIndex_Not_Use.Index_Color_No = 3
            dtOption_Non_Use_Color_No = 3
            dtIndex_Not_Use.Index_Color = Color.SlateGray
            Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
        End If
    End Sub

    ''' <summary>
    ''' Peru is number 4 in the colour sequence.
    ''' </summary>
    Private Sub Friend_Unused_Index_Color_RadioButton_Peru_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Color_RadioButton_Peru.CheckedChanged
        If Friend_Unused_Index_Color_RadioButton_Peru.Checked = True Then
            dtIndex_Not_Use.Index_Color_No = 4
            dtOption_Non_Use_Color_No = 4
            dtIndex_Not_Use.Index_Color = Color.Peru
            Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
        End If
    End Sub

    ''' <summary>
    ''' Maroon is number 5, the last colour in the sequence.
    ''' </summary>
    Private Sub Friend_Unused_Index_Color_RadioButton_Maroon_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Color_RadioButton_Maroon.CheckedChanged
        If Friend_Unused_Index_Color_RadioButton_Maroon.Checked = True Then
            dtIndex_Not_Use.Index_Color_No = 5
            dtOption_Non_Use_Color_No = 5
            dtIndex_Not_Use.Index_Color = Color.Maroon
            Friend_Unused_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
        End If
    End Sub

    ''' <summary>
    ''' Turning icons on writes mode "S" and sets dtOption_Non_Use_Icon to 0, so on this flag "Yes"
    ''' is 0 and "No" is 1. It then rebuilds the current image from the zero-based Index_Icon_Number
    ''' that was saved earlier, so the icon picked before icons were switched off comes back.
    ''' </summary>
    Private Sub Friend_Unused_Index_Icon_Yes_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Icon_Yes_RadioButton.CheckedChanged
        If Friend_Unused_Index_Icon_Yes_RadioButton.Checked = True Then
            dtIndex_Not_Use.Index_Icon_Mode = "S"c
            dtOption_Non_Use_Icon = 0

            ' Numbers 0 to 3 map to Image1 to Image4. Any other number, for example 7, falls back
            ' to Image1 and resets both number fields to 0, which keeps the stored number and the
            ' shown image consistent.
            Select Case dtIndex_Not_Use.Index_Icon_Number
                Case 0
                    dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image1
                Case 1
                    dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image2
                Case 2
                    dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image3
                Case 3
                    dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image4
                Case Else
                    dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image1
                    dtIndex_Not_Use.Index_Icon_Number = 0
                    dtOption_Non_Use_Icon_No = 0
            End Select
            Friend_Unused_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
        End If
    End Sub

    ''' <summary>
    ''' Turning icons off writes mode "N" and 1 and clears only the preview. Index_Icon_Number is
    ''' left as it was, so the Yes handler can restore the same icon later.
    ''' </summary>
    Private Sub Friend_Unused_Index_Icon_No_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Icon_No_RadioButton.CheckedChanged
        If Friend_Unused_Index_Icon_No_RadioButton.Checked = True Then
            dtIndex_Not_Use.Index_Icon_Mode = "N"c
            dtOption_Non_Use_Icon = 1
            Friend_Unused_Index_Image_Button.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' While icons are off, the icon buttons do nothing, so a click cannot change the stored icon
    ''' number. Button 001 stores number 0, because the numbering is zero-based like the Select Case
    ''' in the Yes handler.
    ''' </summary>
    Private Sub Friend_Unused_Index_Icon_001_Button_Click(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Icon_001_Button.Click
        If Friend_Unused_Index_Icon_Yes_RadioButton.Checked = True Then
            dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image1
            dtIndex_Not_Use.Index_Icon_Number = 0
            dtOption_Non_Use_Icon_No = 0
            Friend_Unused_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
        End If
    End Sub

    ''' <summary>
    ''' Button 002 stores icon number 1 and Image2.
    ''' </summary>
    Private Sub Friend_Unused_Index_Icon_002_Button_Click(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Icon_002_Button.Click
        If Friend_Unused_Index_Icon_Yes_RadioButton.Checked = True Then
            dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image2
            dtIndex_Not_Use.Index_Icon_Number = 1
            dtOption_Non_Use_Icon_No = 1
            Friend_Unused_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
        End If
    End Sub

    ''' <summary>
    ''' Button 003 stores icon number 2 and Image3.
    ''' </summary>
    Private Sub Friend_Unused_Index_Icon_003_Button_Click(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Icon_003_Button.Click
        If Friend_Unused_Index_Icon_Yes_RadioButton.Checked = True Then
            dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image3
            dtIndex_Not_Use.Index_Icon_Number = 2
            dtOption_Non_Use_Icon_No = 2
            Friend_Unused_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
        End If
    End Sub

    ''' <summary>
    ''' Button 004 stores icon number 3 and Image4, the highest number the Yes handler accepts.
    ''' </summary>
    Private Sub Friend_Unused_Index_Icon_004_Button_Click(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Icon_004_Button.Click
        If Friend_Unused_Index_Icon_Yes_RadioButton.Checked = True Then
            dtIndex_Not_Use.Index_Icon_Image = dtIndex_Not_Use.Index_Icon_Image4
            dtIndex_Not_Use.Index_Icon_Number = 3
            dtOption_Non_Use_Icon_No = 3
            Friend_Unused_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
        End If
    End Sub

    ''' <summary>
    ''' Alt shortcuts: Alt+1 menu page, Alt+2 index page 1, Alt+3 index page 2, Alt+4 unused page,
    ''' Alt+T close. A disabled button ignores its shortcut, and the key then falls through to the
    ''' end of the handler without any effect.
    ''' </summary>
    Private Sub Friend_Option_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            ' e.Alt is a Boolean, and VB turns True into -1 with all bits set and False into 0.
            ' With Alt held, Keys.D1 And -1 stays Keys.D1 and the case matches. Without Alt, every
            ' case value becomes 0, so a plain digit or T never matches.
            Case Keys.D1 And e.Alt
                If Friend_Option_Menu_Button.Enabled = True Then
                    ' PerformClick runs the button's own Click handler, so a shortcut behaves
                    ' exactly like a mouse click.
                    Friend_Option_Menu_Button.PerformClick()
                    Exit Sub
                End If
            Case Keys.D2 And e.Alt
                If Friend_Option_Index_1_Button.Enabled = True Then
                    Friend_Option_Index_1_Button.PerformClick()
                    Exit Sub
                End If
            Case Keys.D3 And e.Alt
                If Friend_Option_Index_2_Button.Enabled = True Then
                    Friend_Option_Index_2_Button.PerformClick()
                    Exit Sub
                End If
            Case Keys.D4 And e.Alt
                If Friend_Option_Unused_Button.Enabled = True Then
                    Friend_Option_Unused_Button.PerformClick()
                    Exit Sub
                End If
            Case Keys.T And e.Alt
                If Friend_Menu_Option_Close_Button.Enabled = True Then
                    Friend_Menu_Option_Close_Button.PerformClick()
                    Exit Sub
                End If
        End Select
    End Sub

    ''' <summary>
    ''' All thirteen folder check boxes share this handler. Whichever box changed, it walks the
    ''' whole list and recomputes every entry from the current state of all boxes, so the result
    ''' never depends on which box raised the event.
    ''' </summary>
    Private Sub Friend_Windows_CheckBox_Desktop_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Windows_CheckBox_Desktop.CheckedChanged, Friend_Windows_CheckBox_Favorites.CheckedChanged, Friend_Windows_CheckBox_Documents.CheckedChanged, Friend_Windows_CheckBox_Tools.CheckedChanged, Friend_Windows_CheckBox_Music.CheckedChanged, Friend_Windows_CheckBox_Pictures.CheckedChanged, Friend_Windows_CheckBox_Start.CheckedChanged, Friend_Windows_CheckBox_Sendto.CheckedChanged, Friend_Windows_CheckBox_ProgramFiles.CheckedChanged, Friend_Windows_CheckBox_Application.CheckedChanged, Friend_Windows_CheckBox_File_System.CheckedChanged, Friend_Windows_CheckBox_StartUp.CheckedChanged, Friend_Windows_CheckBox_Videos.CheckedChanged

        ' While dtOption_Form_Status is anything other than "OPEN", a change to the boxes leaves
        ' dtWindows_File, the flag below and the dtOption_Windows_ values untouched.
        If dtOption_Form_Status <> "OPEN" Then Exit Sub

        ' This is set to 1 on every handled change, even if the box ends up in its old state.
        ' Nothing in this class clears it.
        dtMode_Option_Windows_CheckBox = 1

        ' The loop counts from 1 to dtWindows_File_Max_Entry, but the array is read with index
        ' minus one, so it covers elements 0 to Max-1. For example, with Max 13 the last element
        ' read is dtWindows_File(12).
        For dtWindows_List_Entry = 1 To dtWindows_File_Max_Entry

            ' Each Type name selects one check box. A checked box gives Status "A" and option flag
            ' "Y"; an unchecked box gives "N" and "N". An entry whose Type matches none of these
            ' names keeps the Status it already had.
            If dtWindows_File(dtWindows_List_Entry - 1).Type = "Desktop" Then
                If Friend_Windows_CheckBox_Desktop.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_Desktop = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Desktop = "N"c
                End If

            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "Documents" Then
                If Friend_Windows_CheckBox_Documents.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_Documents = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Documents = "N"c
                End If

            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "Music" Then
                If Friend_Windows_CheckBox_Music.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_Music = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Music = "N"c
                End If
            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "Pictures" Then
                If Friend_Windows_CheckBox_Pictures.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_Pictures = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Pictures = "N"c
                End If

            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "Videos" Then
                If Friend_Windows_CheckBox_Videos.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_Videos = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Videos = "N"c
                End If
            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "Favorites" Then
                If Friend_Windows_CheckBox_Favorites.Checked = True Then
                    dtOption_Windows_Favorites = "Y"c
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Favorites = "N"c
                End If

            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "Application" Then
                If Friend_Windows_CheckBox_Application.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_Application = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Application = "N"c
                End If

            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "Start" Then
                If Friend_Windows_CheckBox_Start.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_Start = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Start = "N"c
                End If

            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "StartUp" Then
                If Friend_Windows_CheckBox_StartUp.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_StartUp = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_StartUp = "N"c
                End If

            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "Sendto" Then
                If Friend_Windows_CheckBox_Sendto.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_Sendto = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Sendto = "N"c
                End If
            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "ProgramFiles" Then
                If Friend_Windows_CheckBox_ProgramFiles.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_Program_Files = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Program_Files = "N"c
                End If

            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "File_System" Then
                If Friend_Windows_CheckBox_File_System.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_File_System = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_File_System = "N"c
                End If
            ElseIf dtWindows_File(dtWindows_List_Entry - 1).Type = "Tools" Then
                If Friend_Windows_CheckBox_Tools.Checked = True Then
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "A"c
                    dtOption_Windows_Tools = "Y"c
                Else
                    dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
                    dtOption_Windows_Tools = "N"c
                End If
            End If
            ' パスのないフォルダ（""）は、どの項目を選んでも一覧に出さない
            If dtWindows_File(dtWindows_List_Entry - 1).Path = "" Then dtWindows_File(dtWindows_List_Entry - 1).Status = "N"c
        Next

    End Sub

    ''' <summary>
    ''' History on is stored as 1 and off as 0 in dtOption_Select_34.
    ''' </summary>
    Private Sub Friend_Option_History_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Option_History_CheckBox.CheckedChanged
        If Friend_Option_History_CheckBox.Checked = True Then
            dtOption_Select_34 = 1
        Else
            dtOption_Select_34 = 0
        End If
    End Sub

    ''' <summary>
    ''' The option is copied from the control only when it differs, but dtHistory_Proc_Max_Entry is
    ''' refreshed on every event. The value must fit in a Short (32767 at most), because CShort
    ''' raises OverflowException otherwise.
    ''' </summary>
    Private Sub Friend_Option_History_Entry_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Option_History_Entry_NumericUpDown.ValueChanged
        If dtOption_Select_35 <> Friend_Option_History_Entry_NumericUpDown.Value Then
            ' NumericUpDown.Value is a Decimal, and CInt rounds it to the nearest whole number,
            ' with halves going to the even number (2.5 becomes 2).
            dtOption_Select_35 = CInt(Friend_Option_History_Entry_NumericUpDown.Value)
        End If
        dtHistory_Proc_Max_Entry = CShort(dtOption_Select_35)
    End Sub

    ''' <summary>
    ''' Every hover handler follows the same steps. It stops the timer, stores a key naming the
    ''' control, sets the delay and starts the timer again. Disabling first restarts the countdown,
    ''' so moving the mouse to another control before it elapses replaces the pending key and
    ''' restarts the wait.
    ''' </summary>
    Private Sub Friend_Menu_Option_Close_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Option_Close_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        ' The key is the handler's own name as a literal string, so renaming the handler does not
        ' change the key.
        dtTool_Mouse_Select = "Friend_Menu_Option_Close_Button_MouseHover"
        ' The interval is read again on each hover, so a change to dtTool_Msg_Interval_Time takes
        ' effect at the next hover.
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' This button is also the Alt+1 shortcut target in the KeyDown handler.
    ''' </summary>
    Private Sub Friend_Option_Menu_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_Menu_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_Menu_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' This button is also the Alt+2 shortcut target in the KeyDown handler.
    ''' </summary>
    Private Sub Friend_Option_Index_1_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_Index_1_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_Index_1_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' This button is also the Alt+3 shortcut target in the KeyDown handler.
    ''' </summary>
    Private Sub Friend_Option_Index_2_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_Index_2_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_Index_2_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' This button is also the Alt+4 shortcut target in the KeyDown handler.
    ''' </summary>
    Private Sub Friend_Option_Unused_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_Unused_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_Unused_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' "Atach" is spelled the same way in the control name and in the stored key, and the key must
    ''' keep that exact spelling.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Menu_Atach_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Menu_Atach.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Menu_Atach_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' "Disply" appears with the same spelling in the control name and in the key.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Menu_Disply_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Menu_Disply.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Menu_Disply_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Group boxes raise MouseHover as well, so whole option groups get a delayed message just like
    ''' the buttons.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Menu_Timer_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Menu_Timer.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Menu_Timer_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Option_GroupBox_Menu_Msg_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Menu_Msg.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Menu_Msg_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Option_GroupBox_Menu_Quit_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Menu_Quit.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Menu_Quit_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' The index page 1 groups start here and follow the same restart-the-timer pattern.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Index_1_Page_Mode_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Index_1_Page_Mode.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Index_1_Page_Mode_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' "Filer" is written exactly as in the control name.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Index_1_Filer_Mode_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Index_1_Filer_Mode.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Index_1_Filer_Mode_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' This group holds the Windows folder check boxes that the shared CheckedChanged handler above
    ''' reads.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Index_1_Windows_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Index_1_Windows.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Index_1_Windows_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' This group contains the history check box and the entry-count control handled above.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Index_1_History_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Index_1_History.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Index_1_History_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' The index page 2 groups start here.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Index_2_Index_Timer_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Index_2_Index_Timer.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Index_2_Index_Timer_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Option_GroupBox_Index_2_Index_Mode_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Index_2_Index_Mode.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Index_2_Index_Mode_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' This is the last hover handler in the class and uses the same restart-the-timer steps as all
    ''' the others.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Index_2_H_Size_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Index_2_H_Size.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Index_2_H_Size_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

End Class
