' Shows one entry of the shared dtIndex table as a small form with a text button and an image
' button, placed and sized from that entry. Load and Friend_Index_035_Control set the open or
' collapsed state from dtIndex_Form_035_Mode and dtIndex_Form_Proc_Mode, and Friend_Image_SetUP
' paints text, colors and icon from the entry and from the dtButton_Index slot held in
' ptButton_Index. In Menu mode a click launches the entry's target and collapses the form, while
' in Mente mode a click toggles the check mark and a right click opens the update dialog. Files
' dropped on the button are gathered by the drop handler and turned into a new index entry by the
' timer tick 500 ms later.
Imports System.IO

Public Class Friend_Index_035_Form
    ''' <summary>
    ''' Fixed 1-based slot of this form in dtButton_Index; load reads element 34, the value minus
    ''' one.
    ''' </summary>
    Dim ptButton_Entry As Short = 35
    ''' <summary>
    ''' Button text lines for this entry, taken from dtButton_Index on load and replaced only when
    ''' the update dialog returns "N".
    ''' </summary>
    Dim ptButton_Index As Dummy_Button
    Private Sub Friend_Index_035_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' dtIndex_Form_035_Entry is 1-based, so every access to the shared table subtracts one; an
        ' entry number of 0 would read index -1 and throw.
        Me.Top = dtIndex(dtIndex_Form_035_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_035_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_035_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_035_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_035_Proc"
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        ' Painting runs before the mode switch, so the buttons show the entry's text and colors
        ' whether the form ends up open or collapsed.
        Friend_Image_SetUP()
        Select Case dtIndex_Form_035_Mode
            Case "O"
                ' Unused ("N") and "Z" entries get mode-dependent handling; every other status
                ' simply opens at the stored width.
                Select Case dtIndex(dtIndex_Form_035_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode, drops are refused, and option 49 decides whether
                                ' unused entries start open (0) or collapsed to width 24 (1); any
                                ' other value leaves both width and Mode untouched.
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_035_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_035_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' Only an "N" entry accepts drops in Mente mode; a "Z" entry
                                ' refuses them even though it is painted with the same text.
                                If dtIndex(dtIndex_Form_035_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_035_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_035_Entry - 1).Mode = "O"
                End Select
            ' Any mode other than "O" or "C" keeps the stored geometry and leaves the entry's Mode
            ' field unchanged.
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_035_Entry - 1).Mode = "C"
        End Select
    End Sub
    ''' <summary>
    ''' Command entry point, driven by dtIndex_Form_035_Mode, which the caller sets beforehand. The
    ''' position and size are first reset from the entry, then the command is applied. "P" and "Q"
    ''' stop after that reset. Unused entries take drops only in Mente, as on load.
    ''' </summary>
    Public Sub Friend_Index_035_Control()
        Me.Top = dtIndex(dtIndex_Form_035_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_035_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_035_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_035_Entry - 1).Height
        Select Case dtIndex_Form_035_Mode
            Case "O"
                ' The width was already reset from the entry above, so an open form ends at the
                ' stored width unless a branch below collapses it.
                Me.Width = dtIndex(dtIndex_Form_035_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_035_Entry - 1).Status
                    Case "N", "Z"
                        ' The drop setting picked here survives only in Mente mode; the Menu
                        ' branch below overwrites it with False.
                        If dtIndex(dtIndex_Form_035_Entry - 1).Status = "N" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_035_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_035_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_035_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_035_Entry - 1).Mode = "O"
                End Select
            Case "S"
                ' Highlights the button with the selection colors without repainting, so a later
                ' "R" command restores the normal colors.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_035_Entry - 1).Mode = "C"
            Case "E"
                dtIndex(dtIndex_Form_035_Entry - 1).Mode = "O"
                ' Mode is set to "O" before the programmatic click, so the click handler runs as
                ' if the form were open; in Menu mode that handler collapses it again at the end.
                Friend_Index_Button.PerformClick()
            Case "T"
                dtIndex(dtIndex_Form_035_Entry - 1).Mode = "T"
                ' The form closes and disposes itself; the entry keeps Mode "T" so the shared
                ' table records that no form is shown for it.
                Me.Close()
                Me.Dispose()
            Case "P", "Q"

        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds fonts, text, colors and icon from the current entry; called on load, on the "R"
    ''' command and after each Mente check toggle, so it must fully overwrite whatever the previous
    ''' call set.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim bc_entry As Integer

        Dim bt_font As Font
        Dim i_font As Font

        bt_font = Friend_Index_Button.Font
        i_font = Friend_Index_Image_Button.Font

        ' Option 25 picks the bold text size 9, 9.5 or 10; an out-of-range value is written back
        ' as 0 so the shared option is normalized to the 9-point size.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(bt_font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(bt_font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(bt_font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(bt_font.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(i_font.FontFamily, 5.25)
        ' The old Font objects are disposed only after the new ones are assigned, and only if the
        ' control really holds a different object, so a font still in use is never released.
        If bt_font IsNot Friend_Index_Button.Font Then bt_font.Dispose()
        If i_font IsNot Friend_Index_Image_Button.Font Then i_font.Dispose()
        ' Entries with status A, H or D build their text from ptButton_Index lines; N and Z use
        ' the shared not-use text; any other status leaves text, colors and icon as they were.
        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Status
            Case "A", "H", "D"
                Select Case dtIndex(dtIndex_Form_035_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf _
                                               & ptButton_Index.Button_02
                    ' For "M" the fourth line wins: Button_04 is added when Fuka_Line is "Y", and
                    ' Button_03 only when Fuka_Line is "N" and Comment_Line is "Y", so at most
                    ' three lines show.
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf _
                                               & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_035_Entry - 1).Comment_Line
                                    Case "N"

                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf _
                                               & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf _
                                        & ptButton_Index.Button_04
                        End Select
                    ' For "L" both extra lines can appear, Button_04 before Button_03; with both
                    ' flags "Y" the text reads Button_01, Button_02, Button_04, Button_03 on four
                    ' lines.
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf _
                                               & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf _
                                        & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf _
                                        & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf _
                                               & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf _
                                        & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf _
                                        & ptButton_Index.Button_03
                        End Select
                End Select
                ' Colors are chosen by status: "A" by Color_Mode, "H" and "D" by the fixed hold
                ' and delete options.
                Select Case dtIndex(dtIndex_Form_035_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Color_Mode
                            Case "N"
                                ' With Color_Mode "N" the ID groups the colors: "F" and "W" get
                                ' folder colors, "C", "L" and "U" get the button colors, and every
                                ' other ID gets file colors.
                                Select Case dtIndex(dtIndex_Form_035_Entry - 1).ID
                                    Case "F", "W"
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "C", "L", "U"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                ' Color_B_No and Color_F_No are 1-based indexes into
                                ' dtIndex_Color, and 0 means "keep the current color"; for example
                                ' Color_B_No = 3 builds the back color from the A, R, G, B values
                                ' of dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_035_Entry - 1).Color_B_No > 0 Then
                                    bc_entry = dtIndex(dtIndex_Form_035_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(bc_entry - 1).Color_A_No,
                                                                   dtIndex_Color(bc_entry - 1).Color_R_No,
                                                                   dtIndex_Color(bc_entry - 1).Color_G_No,
                                                                   dtIndex_Color(bc_entry - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_035_Entry - 1).Color_F_No > 0 Then
                                    bc_entry = dtIndex(dtIndex_Form_035_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(bc_entry - 1).Color_A_No,
                                                                   dtIndex_Color(bc_entry - 1).Color_R_No,
                                                                   dtIndex_Color(bc_entry - 1).Color_G_No,
                                                                   dtIndex_Color(bc_entry - 1).Color_B_No)
                                End If
                        End Select
                    Case "H"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "D"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                    Case Else
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                End Select
                ' Image_Number is 1-based into whichever icon table Image_ID selects below; it is
                ' read here but used only when neither the check mark nor the deleted icon takes
                ' priority.
                bc_entry = dtIndex(dtIndex_Form_035_Entry - 1).Image_Number
                ' The checked state wins over every other icon, then the deleted status, then the
                ' entry's own image; an unknown Image_ID clears the icon.
                Select Case dtIndex(dtIndex_Form_035_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_035_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(bc_entry - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(bc_entry - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(bc_entry - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(bc_entry - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' An unused entry takes text, colors, icon and alignment from dtIndex_Not_Use; the
            ' icon is shown only when Index_Icon_Mode is "S".
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_035_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
            ' A "Z" entry is painted like an unused one but with the delete colors, which is the
            ' only visible difference between the two states.
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_035_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
        End Select

        ' The image button's background marks anchored entries ("A") in gray and all others in
        ' black; its text is cleared so only the icon shows.
        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""
    End Sub

    ''' <summary>
    ''' Shared by the form and both buttons, so entering any part of a used entry in Menu mode
    ''' expands the form to its stored width; unused and "Z" entries stay as they are, and Mente
    ''' mode does nothing.
    ''' </summary>
    Private Sub Friend_Index_035_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_035_Entry - 1).Status = "N" Or
                   dtIndex(dtIndex_Form_035_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_035_Entry - 1).Width
                    dtIndex(dtIndex_Form_035_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
    End Sub
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the handler runs, so a second click cannot start the
        ' same launch or toggle twice; it is re-enabled even when nothing matched the mode.
        Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select
        Friend_Index_Button.Enabled = True
    End Sub
    ''' <summary>
    ''' Launches the target chosen by the entry's ID and records the path in history only after
    ''' Process.Start returns without throwing; any failure shows a short message to the right of
    ''' this form instead.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim pcStartInfo As New ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_035_Entry - 1).ID
                    Case "F", "W"
                        ' Option 29 = 0 routes folders to Friend_of_Filer.exe: the path is stored
                        ' in dtOption_Folder_01 and saved to the registry before the process
                        ' starts with arguments "1 REG"; other values open the folder in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_035_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                pcStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                pcStartInfo.Arguments = "1 REG"
                                Try
                                    Diagnostics.Process.Start(pcStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_035_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_035_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_035_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' Control panel entries start control.exe without the entry's path and add
                    ' nothing to history.
                    Case "C"
                        Try
                            Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "L", "U"
                        Try
                            Diagnostics.Process.Start(dtIndex(dtIndex_Form_035_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_035_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_035_Entry - 1).Image_ID
                            Case "P"
                                ' With image "P" the program comes from the dtParg_Icon entry
                                ' named by Image_Number, and the item path is wrapped in double
                                ' quotes so a path such as C:\My Docs\a.txt stays one argument.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_035_Entry - 1).Image_Number
                                pcStartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                pcStartInfo.Arguments = """" & dtIndex(dtIndex_Form_035_Entry - 1).Path & """"
                                Try
                                    Diagnostics.Process.Start(pcStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_035_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_035_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_035_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' Deleted and unused entries only show a message; neither launches nor changes
            ' history.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Whatever the outcome, the form collapses to width 24, is marked "C" and asks
        ' Friend_Menu_Form to close the index.
        Me.Width = 24
        dtIndex(dtIndex_Form_035_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        ' Toggles the check mark between "C" and a single space; any value other than "C" counts
        ' as unchecked, and the repaint shows the checked icon at once.
        If dtIndex(dtIndex_Form_035_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_035_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_035_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' In Menu mode the image button toggles between the stored width with Mode "O" and width 24
    ''' with Mode "C"; Mente mode ignores it.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_035_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_035_Entry - 1).Width
                    dtIndex(dtIndex_Form_035_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_035_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select
    End Sub
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button matters: in Menu mode it shows properties for used entries, and in
        ' Mente mode it opens maintenance.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_035_Entry - 1).Status
                        Case "N", "Z"

                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Unused and "Z" entries cannot be maintained and only show a message; others are edited
    ''' through the shared dtIndex_Update and dtButton_Edit values.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If dtIndex(dtIndex_Form_035_Entry - 1).Status = "N" Or
           dtIndex(dtIndex_Form_035_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            ' Position and current width are handed over so the dialog can place itself next to
            ' this form.
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_035_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' The dialog runs modally, then its instance is disposed so the next call starts
            ' fresh.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            ' Only a return of "N" commits: the edited entry and button text replace the stored
            ' ones, and Folder_Mente_Form is asked to close the index; otherwise the edits are
            ' dropped.
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_035_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' The property form reads the entry through dtIndex_Property, so it is set before Show;
        ' Show does not block, so the form sees the entry as it was at this moment.
        dtIndex_Property = dtIndex(dtIndex_Form_035_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub

    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' Only file-list data gets the Copy effect; anything else keeps the default effect and no
        ' DragDrop is raised.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' Stopping the timer first means a drop that arrives during the 500 ms wait restarts the
        ' delay instead of being processed twice.
        Friend_Drop_Timer_035.Stop()
        Friend_Drop_Timer_035.Enabled = False
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files As String() =
                DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            ' Existing directories are stored as "P" and existing files as "F" in dtDrop_Path;
            ' paths that exist as neither are skipped without taking a slot.
            For Each drop_file As String In files
                If Directory.Exists(drop_file) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = drop_file
                ElseIf File.Exists(drop_file) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = drop_file
                Else
                End If
                ' Collection stops once more than one path is held and marks dtDrop_Index_Status
                ' "O", so at most two slots are filled per drop.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        Else
        End If
        ' The real work runs in the tick after the drop event has returned, 500 ms later.
        Friend_Drop_Timer_035.Interval = 500
        Friend_Drop_Timer_035.Enabled = True
    End Sub
    Private Sub Friend_Drop_Timer_035_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_035.Tick
        Friend_Drop_Timer_035.Stop()
        Friend_Drop_Timer_035.Enabled = False
        ' The counter is forced to 1, so only the first collected path becomes a new index even
        ' when two were gathered.
        If dtDrop_Index_Use_Entry > 0 Then
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' The new-index routines work on dtIndex_Param, so each drop slot is copied in,
                ' built, and copied back out.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The new entry replaces this one, but the anchor flag is kept: "A" stays "A" and any
            ' other value becomes "N".
            Select Case dtIndex(dtIndex_Form_035_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_035_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_035_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_035_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_035_Entry - 1).Anchor = "N"
            End Select
            ' Folder_Mente_Form is asked to close the index once the entry is replaced.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            dtShort_Msg_Top = Me.Top
            ' With nothing collected, a warning appears 36 pixels right of the form's left edge
            ' rather than beside its full width.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
