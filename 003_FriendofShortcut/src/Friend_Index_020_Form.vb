''' <summary>
''' Shows one slot of the shortcut index strip as a small form with a text button and an image
''' button, taking position, size, status and appearance from the shared entry
''' dtIndex(dtIndex_Form_020_Entry - 1) and its texts from dtButton_Index(19). Load and the public
''' Friend_Index_020_Control read dtIndex_Form_020_Mode as a command, then either open the form to
''' its stored width or collapse it to 24 pixels, and record the result in the entry's Mode.
''' Friend_Image_SetUP rebuilds fonts, text, colours and icon whenever the entry changes. In Menu
''' mode a click launches the registered target, records history and collapses the form; in Mente
''' mode a click toggles the check mark, a right click opens the modal update form, and a file drop
''' is collected and turned into a new entry on a 500 ms timer tick. All state passes through
''' Friend_Module_Table, so dtIndex_Form_020_Entry must already hold this slot's 1-based number when
''' the form loads.
''' </summary>
Public Class Friend_Index_020_Form
    '== Index Button ==
    Dim ptButton_Entry As Short = 20
    ''' <summary>
    ''' Button texts for this slot: Button_01 and Button_02 always form the first two lines, while
    ''' Button_03 and Button_04 are optional extra lines chosen in Friend_Image_SetUP. The
    ''' right-click update can replace it.
    ''' </summary>
    Dim ptButton_Index As Friend_Module_Table.Dummy_Button

    ''' <summary>
    ''' Places the form from the stored entry, builds its look, then applies the open or collapsed
    ''' state. Only the "C" and "O" commands are handled here; any other command leaves the stored
    ''' size untouched.
    ''' </summary>
    Private Sub Friend_Index_020_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = Friend_Module_Table.dtOption_Color_Form_Font
        Me.BackColor = Friend_Module_Table.dtOption_Color_Form_Color

        ' Every table lookup in this form uses dtIndex_Form_020_Entry - 1 because the entry number
        ' is 1-based and the array is 0-based.
        Me.Top = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Top
        Me.Left = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Left
        Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Width
        Me.Height = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Height

        Me.Text = "Friend of Shortcut_Index_020_Proc"

        ' Must be set before Friend_Image_SetUP runs, because the text-building branches read
        ' Button_01 to Button_04 from it.
        ptButton_Index = Friend_Module_Table.dtButton_Index(ptButton_Entry - 1)

        Call Friend_Image_SetUP()

        ' Mode "C" collapses the form to a 24-pixel strip. Mode "O" keeps the stored width, except
        ' for unused entries in Menu mode, where option 49 decides between open and collapsed.
        Select Case Friend_Module_Table.dtIndex_Form_020_Mode
            Case "C"
                Me.Width = 24
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "C"
            Case "O"
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status
                    ' Status "N" and "Z" are the two unused-entry states; these are the only
                    ' states where drag-and-drop can be enabled.
                    Case "N", "Z"
                        Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' Menu mode never accepts drops, so an unused slot cannot be
                                ' filled while the menu is in use.
                                Friend_Index_Button.AllowDrop = False
                                Select Case Friend_Module_Table.dtOption_Select_49
                                    Case 0  '見る
                                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "O"
                                    Case 1  '見ない
                                        Me.Width = 24
                                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode only a free "N" slot accepts a file drop; a "Z"
                                ' slot stays closed to drops even though it is shown open.
                                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "O"
                        End Select
                    ' Used entries always open to their stored width on load, whatever option 49
                    ' says.
                    Case Else
                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub

    '---------------------------------------------------------------------------------
    '   Control Index
    '---------------------------------------------------------------------------------
    Public Sub Friend_Index_020_Control()
        ' Public entry point. Before calling it, the caller sets dtIndex_Form_020_Mode to a
        ' one-letter command, and this method re-reads position and size from the entry before
        ' acting on that command.
        Me.Top = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Top
        Me.Left = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Left
        Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Width
        Me.Height = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Height

        ' Commands: "O" open, "S" show the selection colours, "R" rebuild the look, "C" collapse,
        ' "E" open and run the click, and "T" close and dispose. "P" and "Q" are accepted but
        ' change nothing beyond the position reset above.
        Select Case Friend_Module_Table.dtIndex_Form_020_Mode
            Case "O"
                ' Unlike Load, this branch also recomputes AllowDrop, because the Proc mode or the
                ' entry's status may have changed since the form was created.
                Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Width
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status
                    Case "N", "Z"
                        ' Here drop is allowed only for status "N" in Mente mode, as in Load,
                        ' which sets AllowDrop to False in Menu mode.
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status = "N" AndAlso
                           Friend_Module_Table.dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        ' Same open or collapse rule as Load: in Menu mode, option 49 value 0
                        ' opens the form and value 1 collapses it to 24; in Mente mode the form
                        ' always opens.
                        Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case Friend_Module_Table.dtOption_Select_49
                                    Case 0  '見る
                                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "O"
                                    Case 1  '見ない
                                        Me.Width = 24
                                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "O"
                End Select
            ' Only the colours change here. The entry's Mode is left as it was, and the next "R"
            ' or Friend_Image_SetUP call restores the normal colours.
            Case "S"
                Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "C"
            ' Marks the entry open first, then PerformClick raises the Click event, so the Menu or
            ' Mente click path runs exactly as for a real click. In Menu mode that path ends by
            ' collapsing the form again.
            Case "E"
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' Mode "T" is written before Close so that code reading the table can see this slot
            ' has ended. After Dispose the form must not be used again.
            Case "T"
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            Case "P", "Q"
        End Select
    End Sub

    '----------------------------------------------------------------
    '   Image_Setup
    '----------------------------------------------------------------
    Private Sub Friend_Image_SetUP()

        ' The current fonts are kept so they can be released once the new ones are assigned, which
        ' avoids leaking a font handle on every refresh.
        Dim ptFont As Font = Friend_Index_Button.Font
        Dim ptImage_Font As Font = Friend_Index_Image_Button.Font

        ' Option 25 chooses the bold text size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt.
        Select Case Friend_Module_Table.dtOption_Select_25
            Case 0  '小
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9, FontStyle.Bold)
            Case 1  '中
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2  '大
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 10, FontStyle.Bold)
            ' An out-of-range option value is written back as 0, so the stored setting is repaired
            ' as well as the displayed size.
            Case Else   '小
                Friend_Module_Table.dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The image button always gets a 5.25 pt font in its current family; its text is cleared
        ' at the end of this method.
        Friend_Index_Image_Button.Font = New Font(ptImage_Font.FontFamily, 5.25)
        ' The reference check stops the method from disposing a font that is still assigned to the
        ' button.
        If ptFont IsNot Friend_Index_Button.Font Then ptFont.Dispose()
        If ptImage_Font IsNot Friend_Index_Image_Button.Font Then ptImage_Font.Dispose()

        ' "A", "D" and "H" are the registered states and build text, colour and icon from the
        ' entry. "N" and "Z" use the shared not-in-use template. Any other status leaves text,
        ' colours and icon as they were, and only the anchor colour is applied.
        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status
            Case "A", "D", "H"
                ' Index_Type sets how many text lines appear. For example, type "L" with both
                ' Fuka_Line and Comment_Line set to "Y" gives four lines in the order Button_01,
                ' Button_02, Button_04, Button_03.
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                        ' Type "M" adds at most one extra line: Button_04 when Fuka_Line is "Y",
                        ' otherwise Button_03 when Comment_Line is "Y".
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04
                        End Select
                    ' Types "L" and "X" can add both extra lines, each one decided on its own
                    ' flag.
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04
                        End Select
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04
                        End Select
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03
                        End Select
                End Select

                ' Colour is chosen by status: "A" uses the ID-based or stored colours, "H" uses
                ' the hold colours and "D" uses the delete colours.
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status
                    Case "A"
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Color_Mode
                            Case "N"
                                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).ID
                                    Case "F", "W"
                                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Folder_Font
                                    Case "C", "L", "U"
                                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_File_Font
                                End Select
                            ' Colour_Mode "S" uses per-entry colour numbers that are 1-based into
                            ' dtIndex_Color. For example, Color_B_No 3 reads dtIndex_Color(2). A
                            ' value of 0 or less keeps whatever colour the button already had.
                            Case "S"
                                Dim ptNo As Int32
                                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Color_B_No > 0 Then
                                    ptNo = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(Friend_Module_Table.dtIndex_Color(ptNo - 1).Color_A_No,
                                                                                   Friend_Module_Table.dtIndex_Color(ptNo - 1).Color_R_No,
                                                                                   Friend_Module_Table.dtIndex_Color(ptNo - 1).Color_G_No,
                                                                                   Friend_Module_Table.dtIndex_Color(ptNo - 1).Color_B_No)
                                End If
                                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Color_F_No > 0 Then
                                    ptNo = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(Friend_Module_Table.dtIndex_Color(ptNo - 1).Color_A_No,
                                                                                   Friend_Module_Table.dtIndex_Color(ptNo - 1).Color_R_No,
                                                                                   Friend_Module_Table.dtIndex_Color(ptNo - 1).Color_G_No,
                                                                                   Friend_Module_Table.dtIndex_Color(ptNo - 1).Color_B_No)
                                End If
                        End Select
                    Case "H"
                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Hold_Font
                    Case "D"
                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Delete_Back
                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Delete_Font
                    Case Else
                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Hold_Font
                End Select

                ' Image_Number is a 1-based position in whichever icon table Image_ID selects
                ' below.
                Dim ptImage_Entry As Int32 = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Image_Number

                ' Icon priority: a check mark ("C") overrides everything, then a deleted status
                ' shows the delete image, and otherwise Image_ID chooses the icon table.
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Check
                    Case "C"    'Check Mark B-Color Image
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status
                            Case "D"        '-----  Delete Index ------
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                ' "A", "F", "I" and "P" each pick a different icon table using the
                                ' same number. Any other Image_ID leaves the image button blank.
                                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Image_ID
                                    Case "A"        'ABC Type Icon
                                        Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIcon_ABC(ptImage_Entry - 1).Image
                                    Case "F"        'Folder Type Icon
                                        Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIcon_Folder(ptImage_Entry - 1).Image
                                    Case "I"        'Reg Image
                                        Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtImage(ptImage_Entry - 1).Image
                                    Case "P"        'Parg Icon
                                        Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtParg_Icon(ptImage_Entry - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' An unused slot shows the shared not-in-use text, colours and optional icon, so every
            ' free slot looks the same.
            Case "N"    'Non Use Index
                Friend_Index_Button.Text = Friend_Module_Table.dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = Friend_Module_Table.dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = Friend_Module_Table.dtIndex_Not_Use.Index_Color_Font

                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Check
                    Case "C"    'Check Mark B-Color Image
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        ' The template icon is shown only when its icon mode is "S".
                        If Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select

                ' Text_Mode "C" centres the text; any other value aligns it left.
                If Friend_Module_Table.dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

            ' Same template as "N", except that the delete colours are used, so this unused state
            ' can be told apart from a free slot.
            Case "Z"
                Friend_Index_Button.Text = Friend_Module_Table.dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Delete_Font

                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Check
                    Case "C"    'Check Mark B-Color Image
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select

                If Friend_Module_Table.dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
        End Select

        ' An anchored entry ("A") gets a gray image button and every other entry gets black,
        ' whatever the status.
        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""
    End Sub

    ''' <summary>
    ''' Hovering over the form or over either button opens a used entry to its stored width in Menu
    ''' mode. Unused entries and Mente mode leave the width unchanged.
    ''' </summary>
    Private Sub Friend_Index_020_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
            Case "Menu"
                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status = "N" Or
                   Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Width
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
    End Sub

    '---------------------------------------------------------------------------------------------
    '
    '           Index Button Click Event
    '
    '---------------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button is disabled while the work runs, so a repeated click cannot start the same
        ' launch or toggle twice. It is enabled again afterwards, but an exception escaping the
        ' called routine would leave it disabled.
        Friend_Index_Button.Enabled = False
        Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select
        Friend_Index_Button.Enabled = True
        Exit Sub
    End Sub


    '---------------------------------------------------------------------------------------------
    '
    '           Index Button Click Event ( Terminal Folder Mode 
    '
    '                                      Or Access is Not Permission
    '
    '---------------------------------------------------------------------------------------------

    Private Sub Friend_Index_Button_Click_Proc_Menu()

        ' Used only by the two branches that need a separate program and arguments: the companion
        ' executable and a registered application.
        Dim ptPinfo As New ProcessStartInfo

        ' Launch depends on status and ID. "A" and "H" entries run their target, while "D", "N"
        ' and "Z" only show a warning. Whatever happens, the form collapses at the end.
        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status
            Case "A", "H"
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).ID
                    ' "F" and "W" are folder targets. Option 29 value 0 opens them in the
                    ' companion executable from the program home directory, and any other value
                    ' opens them in Explorer.
                    Case "F", "W"
                        Select Case Friend_Module_Table.dtOption_Select_29
                            Case 0  'Friend of Filer
                                ' The folder is handed over through the saved setting: the path
                                ' goes into dtOption_Folder_01 and is written to the registry
                                ' before the executable starts with the arguments "1 REG".
                                Friend_Module_Table.dtOption_Folder_01 = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Path
                                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()
                                ptPinfo.FileName = Friend_Module_Table.dcProgram_Home_Dir + "\" + "Friend_of_Filer.exe"
                                ptPinfo.Arguments = "1 " + "REG"
                                Try
                                    Process.Start(ptPinfo)
                                    ' History is updated only when Process.Start did not throw, so
                                    ' a failed launch leaves no history record.
                                    Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Each warning is placed to the right of this form. For
                                    ' example, a form at Left 100 with Width 200 puts the message
                                    ' at Left 300, level with the form's Top.
                                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                                    Friend_Module_Table.dtShort_Msg_Width = 350
                                    Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" + vbCrLf +
                                                                      "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Path)
                                    Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                                    Friend_Module_Table.dtShort_Msg_Width = 350
                                    Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" + vbCrLf +
                                                                      "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' "C" opens the Control Panel and adds no history entry.
                    Case "C"
                        Try
                            Process.Start("control.exe")
                        Catch ex As Exception
                            Friend_Module_Table.dtShort_Msg_Top = Me.Top
                            Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                            Friend_Module_Table.dtShort_Msg_Width = 350
                            Friend_Module_Table.dtShort_Msg = "*W コントロールパネルの展開" + vbCrLf +
                                                              "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' "L" and "U" pass the stored path straight to Process.Start, which lets the
                    ' shell open it with whatever program is associated with it.
                    Case "L", "U"
                        Try
                            Process.Start(Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Path)
                            Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Path
                            Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            Friend_Module_Table.dtShort_Msg_Top = Me.Top
                            Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                            Friend_Module_Table.dtShort_Msg_Width = 350
                            Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" + vbCrLf +
                                                              "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For "D" entries, Image_ID "P" means the path is opened with a registered
                    ' application; any other Image_ID opens it in Explorer.
                    Case "D"
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Image_ID
                            Case "P"        'アプリケーション
                                ' The application is found through the entry's Image_Number, which
                                ' is 1-based into dtParg_Icon, and that number is also saved as
                                ' the shared current entry.
                                Friend_Module_Table.dtParg_Icon_Entry = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Image_Number
                                ptPinfo.FileName = Friend_Module_Table.dtParg_Icon(Friend_Module_Table.dtParg_Icon_Entry - 1).Path
                                ' The path is wrapped in double quotes so that a path with spaces
                                ' reaches the application as a single argument.
                                ptPinfo.Arguments = """" & Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Path & """"
                                Try
                                    Process.Start(ptPinfo)
                                    Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                                    Friend_Module_Table.dtShort_Msg_Width = 350
                                    Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" + vbCrLf +
                                                                      "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Path)
                                    Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                                    Friend_Module_Table.dtShort_Msg_Width = 350
                                    Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" + vbCrLf +
                                                                      "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry cannot be launched; only the warning is shown.
            Case "D"
                Friend_Module_Table.dtShort_Msg_Top = Me.Top
                Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                Friend_Module_Table.dtShort_Msg_Width = 300
                Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" + vbCrLf +
                                                  "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                Friend_Module_Table.dtShort_Msg_Top = Me.Top
                Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                Friend_Module_Table.dtShort_Msg_Width = 300
                Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" + vbCrLf +
                                                  "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        ' Every Menu click ends collapsed, including failed launches and the warning cases.
        Me.Width = 24
        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "C"
        ' After collapsing, the menu form is asked to close its index forms.
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    '---------------------------------------------------------------------------------------------
    '
    '           Index Button Click Event  ( Mente Folder Mode )
    '
    '---------------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_Click_Proc_Mente()

        ' The check flag switches between "C" and a single space; the refresh below then shows or
        ' hides the check-mark image.
        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Check = "C" Then
            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Check = " "
        Else
            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' In Menu mode the image button toggles the form between its stored width and the 24-pixel
    ''' strip, and keeps Mode in step. In Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
            Case "Menu"
                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "C" Then
                    Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Width
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select
    End Sub


    '---------------------------------------------------------------------------------------------
    '
    '           Index Button Mouse Down Event
    '
    '---------------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button is handled. In Menu mode it opens the property view for used
        ' entries; in Mente mode it opens the update dialog.
        If e.Button = MouseButtons.Right Then
            Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub
    '------------------------------------------------------------------
    '
    ' Index Button Mouse Down  Access 不許可
    '
    '------------------------------------------------------------------
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        ' Unused entries ("N" or "Z") cannot be edited; the user gets a warning instead of the
        ' dialog.
        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status = "N" Or
           Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status = "Z" Then
            Friend_Module_Table.dtShort_Msg_Top = Me.Top
            Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
            Friend_Module_Table.dtShort_Msg_Width = 300
            Friend_Module_Table.dtShort_Msg = "*W インデックスのメンテナンス" + vbCrLf +
                                              "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            ' The dialog reads the form's position and width and the entry and button texts from
            ' these shared fields, so all of them must be set before ShowDialog.
            Friend_Module_Table.dtUpdate_Form_Call_Top = Me.Top
            Friend_Module_Table.dtUpdate_Form_Call_Left = Me.Left
            Friend_Module_Table.dtUpdate_Form_Call_Width = Me.Width
            Friend_Module_Table.dtIndex_Update = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1)
            Friend_Module_Table.dtButton_Edit = ptButton_Index
            ' ShowDialog blocks until the dialog closes, and the form is then disposed so the next
            ' right click gets a fresh dialog.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            ' A return value of "N" is the only case that writes the edited entry and texts back
            ' and asks the maintenance form to rebuild its indexes; any other value discards the
            ' edits.
            If Friend_Module_Table.dtUpdate_Form_Return = "N" Then
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1) = Friend_Module_Table.dtIndex_Update
                ptButton_Index = Friend_Module_Table.dtButton_Edit
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shares the entry through dtIndex_Property and shows the property form without blocking, so
    ''' the index stays usable while it is open.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        Friend_Module_Table.dtIndex_Property = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub
    '---------------------------------------------------------------------------------------------
    '
    '           Index Button Drad Enter
    '
    '---------------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' Only file-system drops are accepted, as a copy; any other data leaves the drop effect
        ' unchanged.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    '---------------------------------------------------------------------------------------------
    '
    '           Index Button Drad Drop
    '
    '---------------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop

        '   Dorp Timer Stop
        Friend_Drop_Timer_020.Stop()
        ' A previous drop's tick must not run while the shared drop table is being refilled.
        Friend_Drop_Timer_020.Enabled = False

        '   Parameter Reset
        Friend_Module_Table.dtDrop_Index_Status = "N"
        Friend_Module_Table.dtDrop_Index_Use_Entry = 0

        '   Parameter Set
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Directories are recorded with mode "P" and files with mode "F". Paths that no longer
            ' exist are skipped and do not count.
            Dim files() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each f As String In files
                If IO.Directory.Exists(f) Then  'フォルダ指定
                    Friend_Module_Table.dtDrop_Index_Use_Entry += 1
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Mode = "P"
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Path = f
                ElseIf IO.File.Exists(f) Then   'ファイル指定
                    Friend_Module_Table.dtDrop_Index_Use_Entry += 1
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Mode = "F"
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Path = f
                End If
                ' Collection stops after the second valid path and the status is set to "O". For
                ' example, dropping three files where the first two exist records only those two.
                If Friend_Module_Table.dtDrop_Index_Use_Entry > 1 Then
                    '   Drop File Numver is 2 more
                    Friend_Module_Table.dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next f
            ' The processing itself is deferred to the timer. The 500 ms timer also starts when no
            ' file data came in, so the tick then shows the nothing-to-register warning.
            e.Effect = DragDropEffects.Copy
        End If

        Friend_Drop_Timer_020.Interval = 500
        Friend_Drop_Timer_020.Enabled = True

    End Sub

    '--------------------------------------------------------------------------
    '
    '           Drop Path Take Time
    '
    '--------------------------------------------------------------------------
    Private Sub Friend_Drop_Timer_020_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_020.Tick
        Dim ptMax_Index_Entry As Short

        ' The timer is stopped at the start so each drop is processed once.
        Friend_Drop_Timer_020.Stop()
        Friend_Drop_Timer_020.Enabled = False

        '   使用する登録数の決定

        If Friend_Module_Table.dtDrop_Index_Use_Entry > 0 Then
            '   Dcide max use Index entry
            Friend_Module_Table.dtDrop_Index_Use_Entry = 1
            ' The count is forced to 1 before this call, so only the first collected path becomes
            ' an index entry, even when two were recorded.
            Call Friend_Module_Param.Friend_Module_Master_Index_Height_Size_Make()

            ptMax_Index_Entry = Friend_Module_Table.dtDrop_Index_Use_Entry

            ' The shared dtDrop_Index_Entry is the loop counter, so other module code can read
            ' which drop is being processed.
            For Friend_Module_Table.dtDrop_Index_Entry = 1 To ptMax_Index_Entry
                Friend_Module_Table.dtIndex_Drop(Friend_Module_Table.dtDrop_Index_Entry - 1).Path =
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Entry - 1).Path
                ' Each drop goes through dtIndex_Param. The path is set, the two builder routines
                ' run, and their result is read back from dtIndex_Param into dtIndex_Drop.
                Friend_Module_Table.dtIndex_Param = Friend_Module_Table.dtIndex_Drop(Friend_Module_Table.dtDrop_Index_Entry - 1)
                Call Friend_Module_Drop.Friend_Module_New_Index_Make()
                Call Friend_Module_Drop.Friend_Module_New_Index_Button_Make()
                Friend_Module_Table.dtIndex_Drop(Friend_Module_Table.dtDrop_Index_Entry - 1) = Friend_Module_Table.dtIndex_Param
            Next
            ' The new entry replaces this slot completely, except for the anchor: an anchored slot
            ' stays "A" and every other slot becomes "N".
            If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Anchor = "A" Then
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1) = Friend_Module_Table.dtIndex_Drop(0)
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Anchor = "A"
            Else
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1) = Friend_Module_Table.dtIndex_Drop(0)
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Anchor = "N"
            End If
            ' After the slot is replaced, the maintenance form is asked to rebuild its indexes,
            ' and the method returns.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            Exit Sub
        Else
            ' The message is placed 36 pixels to the right of the form's left edge, not past its
            ' full width as in the other warnings.
            Friend_Module_Table.dtShort_Msg_Top = Me.Top
            Friend_Module_Table.dtShort_Msg_Left = Me.Left + 36
            Friend_Module_Table.dtShort_Msg_Width = 350
            Friend_Module_Table.dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
