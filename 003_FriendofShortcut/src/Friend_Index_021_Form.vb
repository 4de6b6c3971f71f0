''' <summary>
''' Shows one shortcut index entry as a small window with a text button and an image button, painted
''' from the shared dtIndex record at the one-based position dtIndex_Form_021_Entry (always read as
''' Entry - 1) and steered by global mode flags. Load and Friend_Index_021_Control copy the record's
''' position and size onto the form, then either collapse it to a 24-pixel strip (record Mode "C")
''' or leave it open (Mode "O"), with Friend_Image_SetUP repainting text, colours and icon from the
''' record. In "Menu" mode a click starts the entry's path and then collapses the form, while in
''' "Mente" mode a click toggles the record's Check mark. File or folder drops are buffered into
''' dtDrop_Path and turned into a new index entry for this slot by a 500 ms one-shot timer.
''' </summary>
Public Class Friend_Index_021_Form

    ''' <summary>
    ''' One-based slot of this form in dtButton_Index, so 21 reads dtButton_Index(20).
    ''' </summary>
    Dim ptButton_Entry As Short = 21
    ''' <summary>
    ''' Button text record for this entry; Friend_Image_SetUP builds the button caption from its
    ''' Button_01 to Button_04, and the Mente update dialog may replace it.
    ''' </summary>
    Dim ptButton_Index As Dummy_Button
    Private Sub Friend_Index_021_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Geometry comes from the shared record, whose index is one-based: an entry number of 1
        ' reads dtIndex(0).
        Me.Top = dtIndex(dtIndex_Form_021_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_021_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_021_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_021_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_021_Proc"

        ' Must be set before Friend_Image_SetUP, which reads ptButton_Index for "A", "D" and "H"
        ' entries.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Call Friend_Image_SetUP()
        ' The record's Mode is kept in step with the visible state: "C" when the form is narrowed
        ' to 24 pixels, "O" when it keeps the stored width.
        Select Case dtIndex_Form_021_Mode
            Case "C"
                ' 24 pixels is the collapsed width used throughout this form; the record's Width
                ' is left as is so opening can restore it.
                Me.Width = 24
                dtIndex(dtIndex_Form_021_Entry - 1).Mode = "C"

            Case "O"
                Select Case dtIndex(dtIndex_Form_021_Entry - 1).Status
                    ' "N" and "Z" entries: in Menu mode they never accept drops, and option 49
                    ' decides whether they stay open (0) or collapse (1); in Mente mode they stay
                    ' open and only "N" accepts drops.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_021_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_021_Entry - 1).Mode = "C"
                                End Select

                            Case "Mente"
                                If dtIndex(dtIndex_Form_021_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_021_Entry - 1).Mode = "O"
                        End Select

                    ' Any other status opens without touching AllowDrop.
                    Case Else
                        dtIndex(dtIndex_Form_021_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Runs the command letter placed in dtIndex_Form_021_Mode by the caller. Geometry is re-read
    ''' from the record first, so every command, even the no-op "P" and "Q", starts from the stored
    ''' position and full width.
    ''' </summary>
    Public Sub Friend_Index_021_Control()
        Me.Top = dtIndex(dtIndex_Form_021_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_021_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_021_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_021_Entry - 1).Height

        ' "O" reopens, "S" highlights, "R" repaints from the record, "C" collapses, "E" opens and
        ' clicks, "T" closes the form.
        Select Case dtIndex_Form_021_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_021_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_021_Entry - 1).Status
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(dtIndex_Form_021_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If

                        ' Same open-or-collapse choice as in Load, made after AllowDrop has been
                        ' set.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_021_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_021_Entry - 1).Mode = "C"
                                End Select

                            Case "Mente"
                                dtIndex(dtIndex_Form_021_Entry - 1).Mode = "O"
                        End Select

                    Case Else
                        dtIndex(dtIndex_Form_021_Entry - 1).Mode = "O"
                End Select

            Case "S"
                ' Only the colours change; a later "R" repaints them from the record through
                ' Friend_Image_SetUP.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"
                Call Friend_Image_SetUP()

            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_021_Entry - 1).Mode = "C"

            Case "E"
                ' Mode is set to "O" before PerformClick, so the click follows the user-click
                ' path, which in Menu mode ends by collapsing the form again.
                dtIndex(dtIndex_Form_021_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            Case "T"
                ' "T" is written into the record before closing so other code reading Mode can see
                ' the form is gone.
                dtIndex(dtIndex_Form_021_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()

            ' Nothing beyond the geometry reset above.
            Case "P", "Q"
        End Select
    End Sub
    ''' <summary>
    ''' Paints the entry from its record: button font size from option 25, caption lines from
    ''' ptButton_Index, colours from Status and Color_Mode, icon from Check, Status and Image_ID,
    ''' and the image button's back colour from Anchor. Called at load, on the "R" command and after
    ''' each Mente toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptColor As Integer
        ' The current fonts are held so they can be disposed once replaced.
        Dim ptFont_01 As Font = Friend_Index_Button.Font
        Dim ptFont_02 As Font = Friend_Index_Image_Button.Font
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptFont_01.FontFamily, 9.0!, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptFont_01.FontFamily, 9.5!, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptFont_01.FontFamily, 10.0!, FontStyle.Bold)
            ' An out-of-range option 25 is reset to 0 in the global itself, so later calls also
            ' get the 9-point font.
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptFont_01.FontFamily, 9.0!, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(ptFont_02.FontFamily, 5.25!)
        ' The IsNot check keeps a font that is still assigned to the button from being disposed.
        If ptFont_01 IsNot Friend_Index_Button.Font Then ptFont_01.Dispose()
        If ptFont_02 IsNot Friend_Index_Image_Button.Font Then ptFont_02.Dispose()

        ' "A", "D" and "H" use the entry's own text and icon; "N" and "Z" use the dtIndex_Not_Use
        ' placeholder; any other status leaves text, colours and icon as they were, and only the
        ' Anchor colour below applies.
        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Status
            Case "A", "D", "H"
                ' Index_Type sets the line count. "S" gives Button_01 and Button_02. "M" adds at
                ' most one line, Button_04 when Fuka_Line is "Y", otherwise Button_03 when
                ' Comment_Line is "Y". "L" and "X" can add both, Button_04 first, so "Y" and "Y"
                ' gives four lines: 01, 02, 04, 03.
                Select Case dtIndex(dtIndex_Form_021_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02

                        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_021_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End Select

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select

                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select

                        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select

                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select

                        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select

                ' Colours by status: "A" follows Color_Mode, "H" uses the hold colours and "D" the
                ' delete colours.
                Select Case dtIndex(dtIndex_Form_021_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" picks option colours by ID, "S" uses the per-entry
                        ' palette, and any other value keeps the current colours.
                        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Color_Mode
                            Case "N"
                                ' The same ID groups decide how a Menu-mode click starts the path:
                                ' "F" and "W" as folders, "C", "L" and "U" as shortcuts, and
                                ' anything else as a file.
                                Select Case dtIndex(dtIndex_Form_021_Entry - 1).ID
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
                                ' Color_B_No and Color_F_No are one-based into dtIndex_Color, and
                                ' 0 keeps the current colour; for example, Color_B_No = 3 builds
                                ' the back colour from the alpha, red, green and blue of
                                ' dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_021_Entry - 1).Color_B_No > 0 Then
                                    ptColor = dtIndex(dtIndex_Form_021_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor - 1).Color_A_No, dtIndex_Color(ptColor - 1).Color_R_No, dtIndex_Color(ptColor - 1).Color_G_No, dtIndex_Color(ptColor - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_021_Entry - 1).Color_F_No > 0 Then
                                    ptColor = dtIndex(dtIndex_Form_021_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor - 1).Color_A_No, dtIndex_Color(ptColor - 1).Color_R_No, dtIndex_Color(ptColor - 1).Color_G_No, dtIndex_Color(ptColor - 1).Color_B_No)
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

                ' ptColor is reused here as the one-based Image_Number into the icon table chosen
                ' below.
                ptColor = dtIndex(dtIndex_Form_021_Entry - 1).Image_Number
                ' A Check of "C" takes precedence and shows image list item 9; otherwise a "D"
                ' status shows item 7, and anything else picks the table by Image_ID ("A", "F",
                ' "I" or "P"), with no image for any other value.
                Select Case dtIndex(dtIndex_Form_021_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_021_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptColor - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptColor - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptColor - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptColor - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select

            ' Unused entry: placeholder text and colours, an icon only when Index_Icon_Mode is
            ' "S", and centred text only when Index_Text_Mode is "C".
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_021_Entry - 1).Check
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

            ' Same as "N" except for the delete colours.
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_021_Entry - 1).Check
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

        ' Runs for every status: "A" gives a gray image button, anything else black.
        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' The caption is cleared so only the background image shows.
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' In Menu mode, hovering over a used entry widens the form to its stored width and marks it
    ''' open; placeholders and Mente mode leave it unchanged.
    ''' </summary>
    Private Sub Friend_Index_021_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Select Case dtIndex(dtIndex_Form_021_Entry - 1).Status
                    Case "N", "Z"
                    Case Else
                        Me.Width = dtIndex(dtIndex_Form_021_Entry - 1).Width
                        dtIndex(dtIndex_Form_021_Entry - 1).Mode = "O"
                End Select
            Case "Mente"
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the mode handler runs, so a repeated click cannot
        ' re-enter it, and is enabled again afterwards.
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
    ''' Starts the entry according to Status and ID. A failed start shows a warning beside the form
    ''' instead of throwing. Whatever the outcome, the form collapses and the menu form is asked to
    ''' close the index.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim process_Start_Info As System.Diagnostics.ProcessStartInfo
        process_Start_Info = New System.Diagnostics.ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_021_Entry - 1).ID
                    Case "F", "W"
                        ' Option 29 = 0 saves the folder into dtOption_Folder_01 and the registry,
                        ' then starts Friend_of_Filer.exe from dcProgram_Home_Dir with "1 REG";
                        ' any other value opens the folder in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_021_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()

                                process_Start_Info.FileName = dcProgram_Home_Dir + "\" + "Friend_of_Filer.exe"
                                process_Start_Info.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(process_Start_Info)
                                    ' History is recorded only after Process.Start returns; an
                                    ' exception skips it.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_021_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' The warning is placed at the form's right edge: Top, and
                                    ' Left plus Width, both narrowed to Short.
                                    dtShort_Msg_Top = CType(Me.Top, Short)
                                    dtShort_Msg_Left = CType(Me.Left + Me.Width, Short)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_021_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_021_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = CType(Me.Top, Short)
                                    dtShort_Msg_Left = CType(Me.Left + Me.Width, Short)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                    Case "C"
                        Try
                            ' The Control Panel branch records no history.
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = CType(Me.Top, Short)
                            dtShort_Msg_Left = CType(Me.Left + Me.Width, Short)
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" + vbCrLf + "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "L", "U"
                        Try
                            ' The path is passed straight to Process.Start, so the shell picks
                            ' what opens it.
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_021_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_021_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = CType(Me.Top, Short)
                            dtShort_Msg_Left = CType(Me.Left + Me.Width, Short)
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "D"
                        ' Image_ID "P" means Image_Number also selects the dtParg_Icon entry whose
                        ' Path is the program to run, with this entry's path as its argument;
                        ' otherwise Explorer is given the path.
                        Select Case dtIndex(dtIndex_Form_021_Entry - 1).Image_ID
                            Case "P"
                                ' dtParg_Icon_Entry is a shared global and keeps this value after
                                ' the click.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_021_Entry - 1).Image_Number

                                process_Start_Info.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ' The path is wrapped in quotes so spaces survive; C:\My
                                ' Files\a.txt is passed as "C:\My Files\a.txt".
                                process_Start_Info.Arguments = """" & dtIndex(dtIndex_Form_021_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(process_Start_Info)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_021_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Msg_Top = CType(Me.Top, Short)
                                    dtShort_Msg_Left = CType(Me.Left + Me.Width, Short)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_021_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_021_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = CType(Me.Top, Short)
                                    dtShort_Msg_Left = CType(Me.Left + Me.Width, Short)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                End Select

            ' Deleted and unused entries start nothing and only show a warning, 300 wide.
            Case "D"
                dtShort_Msg_Top = CType(Me.Top, Short)
                dtShort_Msg_Left = CType(Me.Left + Me.Width, Short)
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            Case "N", "Z"
                dtShort_Msg_Top = CType(Me.Top, Short)
                dtShort_Msg_Left = CType(Me.Left + Me.Width, Short)
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        ' Reached on every path, including failures and warnings.
        Me.Width = 24
        dtIndex(dtIndex_Form_021_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Flips Check between "C" and a single space, then repaints so the check icon (image list item
    ''' 9) appears or goes away.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_021_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_021_Entry - 1).Check = Space(1)
        Else
            dtIndex(dtIndex_Form_021_Entry - 1).Check = "C"
        End If

        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' In Menu mode the image button toggles between the stored width ("O") and the 24-pixel strip
    ''' ("C"); in Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"

                If dtIndex(dtIndex_Form_021_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_021_Entry - 1).Width
                    dtIndex(dtIndex_Form_021_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_021_Entry - 1).Mode = "C"
                End If

            Case "Mente"

        End Select

    End Sub

    ''' <summary>
    ''' Right button only: in Menu mode a used entry opens its property view; in Mente mode the edit
    ''' path runs for any entry.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_021_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select

                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
                    Exit Sub

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Placeholder ("N" or "Z") entries are refused with a warning. Otherwise the dialog's position
    ''' and the entry's records are handed over through globals and the update form is shown
    ''' modally.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If dtIndex(dtIndex_Form_021_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_021_Entry - 1).Status = "Z" Then

            dtShort_Msg_Top = CType(Me.Top, Short)
            dtShort_Msg_Left = CType(Me.Left + Me.Width, Short)
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" + vbCrLf + "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            dtUpdate_Form_Call_Top = CType(Me.Top, Short)
            dtUpdate_Form_Call_Left = CType(Me.Left, Short)
            dtUpdate_Form_Call_Width = CType(Me.Width, Short)
            ' The dialog works on dtIndex_Update and dtButton_Edit; they are written back below
            ' only when dtUpdate_Form_Return is "N".
            dtIndex_Update = dtIndex(dtIndex_Form_021_Entry - 1)
            dtButton_Edit = ptButton_Index
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_021_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                ' Asks the Mente form to close the index after the entry has changed.
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Hands the entry to the property form through dtIndex_Property and shows it without blocking.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        dtIndex_Property = dtIndex(dtIndex_Form_021_Entry - 1)

        Friend_Property_Messge_Form.Show()

    End Sub


    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' Only file-drop data gets the Copy effect; other data leave the effect unset, so the drop
        ' is not offered.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    ''' <summary>
    ''' Collects the dropped paths and defers the work to a 500 ms one-shot timer, so the new index
    ''' is built after the drag event has returned.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        Dim strSourcePath() As String

        ' Stopping the timer first discards a pending tick from an earlier drop, and the counters
        ' are reset before refilling.
        Friend_Drop_Timer_021.Stop()
        Friend_Drop_Timer_021.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            strSourcePath = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each stL1Path In strSourcePath
                ' Folders are stored as "P" and files as "F"; a path that is neither is skipped
                ' and does not count.
                If IO.Directory.Exists(stL1Path) = True Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = stL1Path
                Else
                    If IO.File.Exists(stL1Path) = True Then
                        dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                        dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                        dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = stL1Path
                    End If
                End If

                ' At most two slots are filled. For example, when three folders are dropped, the
                ' count reaches 2 on the second, the status becomes "O" and the third is never
                ' read.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If

            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' Restarted even when nothing valid was dropped, so the tick can show the warning.
        Friend_Drop_Timer_021.Interval = 500
        Friend_Drop_Timer_021.Enabled = True

    End Sub

    ''' <summary>
    ''' One-shot: the tick stops the timer before working. When any valid path was collected, only
    ''' the first becomes the new entry for this slot; otherwise a warning is shown.
    ''' </summary>
    Private Sub Friend_Drop_Timer_021_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_021.Tick

        Friend_Drop_Timer_021.Stop()
        Friend_Drop_Timer_021.Enabled = False

        If dtDrop_Index_Use_Entry > 0 Then
            ' Forced to 1, so a second collected path is never turned into an entry.
            dtDrop_Index_Use_Entry = 1
            Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' dtIndex_Param is the in/out channel for the two module calls: filled before them
                ' and read back after.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The new record replaces this slot whole, but its Anchor is restored: "A" stays "A"
            ' and anything else becomes "N".
            Select Case dtIndex(dtIndex_Form_021_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_021_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_021_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_021_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_021_Entry - 1).Anchor = "N"
            End Select

            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            dtShort_Msg_Top = CType(Me.Top, Short)
            ' This warning sits 36 pixels right of the form's left edge rather than at its right
            ' edge.
            dtShort_Msg_Left = CType(Me.Left + 36, Short)
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub

End Class
