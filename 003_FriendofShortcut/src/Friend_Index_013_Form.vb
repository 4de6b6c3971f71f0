''' <summary>
''' Shows one entry of the shared index table, dtIndex(dtIndex_Form_013_Entry - 1), as a labelled
''' button with a small image button beside it, and writes its open or collapsed state back into
''' that record's Mode field. Load takes position and size from the record, fills in text, colours
''' and icon through Friend_Image_SetUP, and then chooses either the stored width or a 24-pixel
''' strip. Friend_Index_013_Control is the entry point for a one-letter command in
''' dtIndex_Form_013_Mode, which can reposition, highlight, redraw, collapse, click or close the
''' tab. Behaviour depends on dtIndex_Form_Proc_Mode: in "Menu" a click launches the registered
''' target and collapses the tab, while in "Mente" a click toggles a check mark, a right click opens
''' an update dialog, and dropped files or folders become the entry after a 500 ms timer.
''' </summary>
Public Class Friend_Index_013_Form

    ''' <summary>
    ''' One-based slot in dtButton_Index holding this tab's label lines. It is separate from
    ''' dtIndex_Form_013_Entry, which selects the dtIndex record.
    ''' </summary>
    Private ptButton_Entry As Int16 = 13
    ''' <summary>
    ''' The dtButton_Index record whose Button_01 to Button_04 strings form the label. It is set at
    ''' Load and replaced only when the update dialog commits.
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    Private Sub Friend_Index_013_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Entry numbers are one-based throughout, so every array access subtracts 1. For example,
        ' an entry value of 13 reads dtIndex(12).
        Me.Top = dtIndex(dtIndex_Form_013_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_013_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_013_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_013_Entry - 1).Height

        Me.Text = "Friend of Shortcut_Index_013_Proc"

        ' Must be assigned before Friend_Image_SetUP, which builds the label from this record's
        ' Button_01 to Button_04.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Friend_Image_SetUP()

        ' "C" starts the tab collapsed to 24 pixels and "O" decides from the entry's status. Any
        ' other mode keeps the stored width and leaves Mode unchanged.
        Select Case dtIndex_Form_013_Mode
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_013_Entry - 1).Mode = "C"
            Case "O"
                Select Case dtIndex(dtIndex_Form_013_Entry - 1).Status
                    ' インデックス初期表示状態の設定
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode an unused entry never accepts drops. Option 49 then
                                ' chooses whether it starts open (0) or collapsed (1), and any
                                ' other value leaves Mode unchanged.
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        ' オープン
                                        dtIndex(dtIndex_Form_013_Entry - 1).Mode = "O"
                                    Case 1
                                        ' クローズ
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_013_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In maintenance mode only an "N" entry accepts dropped files. A
                                ' "Z" entry is shown but refuses drops.
                                If dtIndex(dtIndex_Form_013_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_013_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        ' Any status other than "N" or "Z" always starts open.
                        dtIndex(dtIndex_Form_013_Entry - 1).Mode = "O"
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Geometry is reloaded from the record before every command, so even "P" and "Q", which do
    ''' nothing else, move and resize the form to its stored values.
    ''' </summary>
    Sub Friend_Index_013_Control()

        Me.Top = dtIndex(dtIndex_Form_013_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_013_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_013_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_013_Entry - 1).Height

        Select Case dtIndex_Form_013_Mode

            Case "O"
                Me.Width = dtIndex(dtIndex_Form_013_Entry - 1).Width

                Select Case dtIndex(dtIndex_Form_013_Entry - 1).Status
                    ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                    Case "N", "Z"
                        If dtIndex(dtIndex_Form_013_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        ' A process mode other than Menu or Mente leaves Mode as it was.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu", "Mente"
                                If dtIndex_Form_Proc_Mode = "Menu" Then
                                    Select Case dtOption_Select_49
                                        Case 0
                                            ' オープン
                                            dtIndex(dtIndex_Form_013_Entry - 1).Mode = "O"
                                        Case 1
                                            ' クローズ
                                            Me.Width = 24
                                            dtIndex(dtIndex_Form_013_Entry - 1).Mode = "C"
                                    End Select
                                Else
                                    dtIndex(dtIndex_Form_013_Entry - 1).Mode = "O"
                                End If
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_013_Entry - 1).Mode = "O"
                End Select

            Case "S"
                ' These selection colours stay until an "R" command or another Friend_Image_SetUP
                ' call repaints the button.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"

                ' Rebuilds font, text, colours and icon from the current record, for example after
                ' the record has been edited.
                Friend_Image_SetUP()

            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_013_Entry - 1).Mode = "C"

            Case "E"
                ' Mode is set to open before the simulated click. In Menu mode the click handler
                ' launches the target and ends by collapsing the tab back to "C".
                dtIndex(dtIndex_Form_013_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            Case "T"
                ' The record is marked "T" before the form closes. After Dispose this instance
                ' cannot be shown again.
                dtIndex(dtIndex_Form_013_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()

            ' Accepted without further action; only the geometry refresh at the top applies.
            Case "P", "Q"

        End Select

    End Sub

    ''' <summary>
    ''' Builds the tab's appearance from shared state alone: fonts from option 25, text from
    ''' ptButton_Index, colours from option colours or the dtIndex_Color palette, and the icon from
    ''' the image list or icon tables chosen by the record.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim image_Number As Integer
        Dim color_Entry As Integer
        Dim button_Font As Font = Friend_Index_Button.Font
        Dim image_Font As Font = Friend_Index_Image_Button.Font

        ' Option 25 picks a bold size of 9, 9.5 or 10 points. An out-of-range value is written
        ' back to the shared option as 0, so later readers also see 0.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(button_Font.FontFamily, 9.0!, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(button_Font.FontFamily, 9.5!, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(button_Font.FontFamily, 10.0!, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(button_Font.FontFamily, 9.0!, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(image_Font.FontFamily, 5.25!)
        ' Releases the fonts the controls held before. The reference check stops a font that is
        ' still assigned from being disposed.
        If button_Font IsNot Friend_Index_Button.Font Then button_Font.Dispose()
        If image_Font IsNot Friend_Index_Image_Button.Font Then image_Font.Dispose()

        ' Statuses "A", "D" and "H" are registered entries and draw from the record. "N" and "Z"
        ' draw from the shared dtIndex_Not_Use placeholder. Any other status changes only the
        ' image button colour and caption below.
        Select Case dtIndex(dtIndex_Form_013_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(dtIndex_Form_013_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_013_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_013_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_013_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_013_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_013_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_013_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select

                Select Case dtIndex(dtIndex_Form_013_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" takes theme colours by ID. "S" reads one-based palette
                        ' numbers: Color_B_No 3 uses dtIndex_Color(2) as the back colour, and 0
                        ' keeps the current colour. Any other mode leaves both colours unchanged.
                        Select Case dtIndex(dtIndex_Form_013_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_013_Entry - 1).ID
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
                                If dtIndex(dtIndex_Form_013_Entry - 1).Color_B_No > 0 Then
                                    color_Entry = dtIndex(dtIndex_Form_013_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(color_Entry - 1).Color_A_No, dtIndex_Color(color_Entry - 1).Color_R_No, dtIndex_Color(color_Entry - 1).Color_G_No, dtIndex_Color(color_Entry - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_013_Entry - 1).Color_F_No > 0 Then
                                    color_Entry = dtIndex(dtIndex_Form_013_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(color_Entry - 1).Color_A_No, dtIndex_Color(color_Entry - 1).Color_R_No, dtIndex_Color(color_Entry - 1).Color_G_No, dtIndex_Color(color_Entry - 1).Color_B_No)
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

                image_Number = dtIndex(dtIndex_Form_013_Entry - 1).Image_Number
                ' Icon precedence: a check mark "C" shows image list entry 9, then a deleted
                ' status shows entry 7, then Image_ID selects a table. Image_Number must be at
                ' least 1 for "A", "F", "I" and "P", because it is used one-based.
                Select Case dtIndex(dtIndex_Form_013_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_013_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_013_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(image_Number - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(image_Number - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(image_Number - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(image_Number - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select

            Case "N"
                ' Unused entries share one placeholder text and icon. "N" uses the placeholder
                ' colours, while "Z" below uses the Delete colours.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_013_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                ' "C" centres the text and any other value aligns it left. Registered statuses
                ' never set TextAlign, so they keep whatever alignment was last applied.
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_013_Entry - 1).Check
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

        ' Runs for every status. The anchor flag "A" gives the image button a gray background, and
        ' anything else gives black.
        Select Case dtIndex(dtIndex_Form_013_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' Clears the caption so the image button carries only its background image.
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' Hovering over the form or either button reopens a registered entry to its stored width in
    ''' Menu mode. Unused entries and maintenance mode ignore the hover, and nothing in this form
    ''' collapses the tab on mouse leave.
    ''' </summary>
    Private Sub Friend_Index_013_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_013_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_013_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_013_Entry - 1).Width
                    dtIndex(dtIndex_Form_013_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select

    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        ' The button is disabled while the mode-specific handler runs, such as a process launch or
        ' a dialog, so a second click cannot start it again. It is enabled again afterwards.
        Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Friend_Index_Button_Click_Proc_Mente()
        End Select
        Friend_Index_Button.Enabled = True

    End Sub

    ''' <summary>
    ''' Launches the entry's target according to its ID and adds the path to history only when
    ''' Process.Start does not throw. A failure shows a short message beside the tab, and every path
    ''' ends by collapsing the tab and asking the menu form to close its indexes.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Dim ststartInfo As New ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_013_Entry - 1).Status

            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_013_Entry - 1).ID
                    Case "F", "W"
                        ' Option 29 value 0 hands folders to Friend_of_Filer.exe in the program
                        ' directory. The folder is not on the command line: it is stored in
                        ' dtOption_Folder_01 and saved by the registry routine before launch, and
                        ' the arguments "1 REG" follow. Any other value opens the folder in
                        ' Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_013_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                ststartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ststartInfo.Arguments = "1" & " " & "REG"
                                Try
                                    System.Diagnostics.Process.Start(ststartInfo)
                                    ' dtHistory_Add_Path is the input that
                                    ' Friend_Module_History_Data_Update reads, so it is set
                                    ' immediately before the call.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_013_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' The message box appears at the tab's top, just past its
                                    ' current right edge, with a width of 350.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                             "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_013_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_013_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                             "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case "C"
                        ' コントロールパネルの実行
                        Try
                            ' Opening the control panel records no history entry.
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf &
                                                 "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "L", "U"
                        Try
                            ' IDs "L" and "U" start the stored path directly, so Windows opens it
                            ' with its associated program.
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_013_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_013_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                         "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' Image_ID "P" means the icon came from dtParg_Icon, whose entry also
                        ' holds the program to open the file with. The file path is quoted so a
                        ' path with spaces arrives as a single argument; for example, a path of
                        ' C:\My Docs\a.txt is passed with quotes around it. Other icons open the
                        ' path through Explorer.
                        If dtIndex(dtIndex_Form_013_Entry - 1).Image_ID = "P" Then

                            ' This also leaves the chosen icon number in the shared
                            ' dtParg_Icon_Entry.
                            dtParg_Icon_Entry = dtIndex(dtIndex_Form_013_Entry - 1).Image_Number

                            ststartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                            ststartInfo.Arguments = """" & dtIndex(dtIndex_Form_013_Entry - 1).Path & """"
                            Try
                                System.Diagnostics.Process.Start(ststartInfo)
                                dtHistory_Add_Path = dtIndex(dtIndex_Form_013_Entry - 1).Path
                                Friend_Module_History_Data_Update()
                            Catch ex As Exception
                                dtShort_Msg_Top = Me.Top
                                dtShort_Msg_Left = Me.Left + Me.Width
                                dtShort_Msg_Width = 350
                                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                         "登録されたフォルダにアクセスできません。"
                                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                            End Try
                        Else
                            Try
                                System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_013_Entry - 1).Path)
                                dtHistory_Add_Path = dtIndex(dtIndex_Form_013_Entry - 1).Path
                                Friend_Module_History_Data_Update()
                            Catch ex As Exception
                                dtShort_Msg_Top = Me.Top
                                dtShort_Msg_Left = Me.Left + Me.Width
                                dtShort_Msg_Width = 350
                                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                         "登録されたファイルにアクセスできません。"
                                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                            End Try
                        End If
                End Select

            ' Deleted and unused entries only show a message and never launch anything.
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

        ' Reached after every outcome, including failures and messages. The tab collapses to 24
        ' pixels and the menu form is asked to close its indexes.
        Me.Width = 24
        dtIndex(dtIndex_Form_013_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    Private Sub Friend_Index_Button_Click_Proc_Mente()

        ' Toggles the check mark. Any value other than "C", including blank, becomes "C", and "C"
        ' becomes a single space. The redraw then shows or removes check icon 9.
        If dtIndex(dtIndex_Form_013_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_013_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_013_Entry - 1).Check = "C"
        End If

        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' In Menu mode the image button toggles between the stored width ("O") and the 24-pixel strip
    ''' ("C") based on the record's Mode. Maintenance mode ignores it.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_013_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_013_Entry - 1).Width
                    dtIndex(dtIndex_Form_013_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_013_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select

    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' メニュー・日常メンテナンス
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Only the right mouse button reaches here. Unused entries get no property window in
            ' Menu mode, while the maintenance handler rejects them with its own message.
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_013_Entry - 1).Status
                        Case "N", "Z"
                            Exit Sub
                    End Select
                    Call Friend_Index_Button_Index_プロパティ_Proc()
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Opens the update dialog for a registered entry. The form's position is passed through
    ''' dtUpdate_Form_Call_*, and the record and label are passed through dtIndex_Update and
    ''' dtButton_Edit.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        If dtIndex(dtIndex_Form_013_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_013_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If

        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width

        ' The dialog edits these shared staging variables. Nothing returns to this form's record
        ' unless the dialog answers "N".
        dtIndex_Update = dtIndex(dtIndex_Form_013_Entry - 1)
        dtButton_Edit = ptButton_Index

        Friend_Mente_Index_Update_Form.ShowDialog()

        ' A form shown with ShowDialog is hidden rather than disposed when it closes, so it is
        ' released here.
        Friend_Mente_Index_Update_Form.Dispose()

        ' On "N" the edited record and label replace this entry's, and the folder maintenance form
        ' is asked to close its indexes. Any other return discards the edits.
        If dtUpdate_Form_Return = "N" Then
            dtIndex(dtIndex_Form_013_Entry - 1) = dtIndex_Update
            ptButton_Index = dtButton_Edit
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        End If

    End Sub

    Private Sub Friend_Index_Button_Index_プロパティ_Proc()

        ' The record is handed over through dtIndex_Property just before the non-modal property
        ' window is shown.
        dtIndex_Property = dtIndex(dtIndex_Form_013_Entry - 1)
        Friend_Property_Messge_Form.Show()

    End Sub

    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragEnter

        ' Only file-drop data gets the Copy effect. Anything else keeps the default effect of
        ' None, so the drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragDrop

        Dim file As String

        ' Stops any pending tick from an earlier drop so it cannot process the list being rebuilt
        ' here.
        Friend_Drop_Timer_013.Stop()
        Friend_Drop_Timer_013.Enabled = False

        ' Resets the shared drop list. Status "N" means at most one usable item was found.
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            For Each file In CType(e.Data.GetData(DataFormats.FileDrop), String())
                ' Paths that are neither an existing folder nor an existing file are skipped.
                ' Folders are stored as "P" and files as "F".
                If System.IO.Directory.Exists(file) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = file
                ElseIf System.IO.File.Exists(file) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = file
                End If
                ' Collection stops at the second usable item and sets status "O". For example,
                ' dropping three files fills only slots 1 and 2.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' マウスの移動先へ、ドロップのMouse Up が残らない様に
        ' タイマーの設定時間完了後、処理（表示）する。（0.5秒）
        Friend_Drop_Timer_013.Interval = 500
        Friend_Drop_Timer_013.Enabled = True
    End Sub

    ''' <summary>
    ''' A one-shot tick, because the handler stops its own timer first. It turns the first collected
    ''' path into this tab's index entry.
    ''' </summary>
    Private Sub Friend_Drop_Timer_013_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_013.Tick
        Friend_Drop_Timer_013.Stop()
        Friend_Drop_Timer_013.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first dropped item is used even when two were
            ' collected.
            dtDrop_Index_Use_Entry = 1
            ' Runs before the new index is built and shows no message, even when nothing usable
            ' was dropped.
            Call Friend_Module_Master_Index_Height_Size_Make()
            Dim temp_entry As Int16 = dtDrop_Index_Use_Entry
            For dtDrop_Index_Entry = 1 To temp_entry
                ' Each item goes through dtIndex_Param: Friend_Module_New_Index_Make and
                ' Friend_Module_New_Index_Button_Make work on that variable, and the result is
                ' read back into dtIndex_Drop.
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next dtDrop_Index_Entry
            ' The new record replaces this entry entirely, but the anchor flag survives: "A" is
            ' kept and anything else is normalised to "N".
            Select Case dtIndex(dtIndex_Form_013_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_013_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_013_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_013_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_013_Entry - 1).Anchor = "N"
            End Select
            ' After a successful drop the folder maintenance form is asked to close its indexes,
            ' and the empty-drop message below is skipped.
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            Exit Sub
        End If
        dtShort_Msg_Top = Me.Top
        ' Reached only when no dropped item was an existing folder or file. The message appears 36
        ' pixels right of the tab's left edge.
        dtShort_Msg_Left = Me.Left + 36
        dtShort_Msg_Width = 350
        dtShort_Msg = "*W インデックスに登録する情報がありません。"
        Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
    End Sub

End Class
