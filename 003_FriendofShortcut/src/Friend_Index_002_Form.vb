''' <summary>
''' Shows one index entry, dtIndex(dtIndex_Form_002_Entry - 1), as a small form whose position,
''' size, caption, colors and icon all come from shared module-level tables. Load and the public
''' Friend_Index_002_Control read the command code in dtIndex_Form_002_Mode and the run mode in
''' dtIndex_Form_Proc_Mode ("Menu" or "Mente"), then open the form to its stored width, shrink it to
''' 24 pixels, redraw, click or close it, and write the outcome into the entry's Mode field.
''' Friend_Image_SetUP does all drawing and is called again whenever the entry changes. In Menu mode
''' a click launches the entry's target; in Mente mode a click toggles a check mark, a right click
''' opens the edit dialog, and a dropped path becomes a new entry through a 500 ms timer.
''' </summary>
Public Class Friend_Index_002_Form
    ''' <summary>
    ''' Fixed at 2, so Load picks dtButton_Index(1) as this form's caption source.
    ''' </summary>
    Dim ptButton_Entry As Int16 = 2
    ''' <summary>
    ''' Holds the Button_01 to Button_04 caption texts. It must be assigned before
    ''' Friend_Image_SetUP runs, because that method builds the button caption from it.
    ''' </summary>
    Dim ptButton_Index As Dummy_Button

    ''' <summary>
    ''' Copies the stored geometry first, then selects the caption source, then draws, and only
    ''' after drawing applies the open or collapsed width for the requested mode.
    ''' </summary>
    Private Sub Friend_Index_002_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Top, Left, Width and Height all come from the shared entry, so the stored width is the
        ' "open" width that later hover and click handlers restore.
        Me.Top = dtIndex(dtIndex_Form_002_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_002_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_002_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_002_Entry - 1).Height

        Me.Text = "Friend of Shortcut_Index_002_Proc"
        ' Set before Friend_Image_SetUP. Swapping these two steps would make the caption be built
        ' from a field that has not been assigned yet.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Friend_Image_SetUP()

        ' Mode "O" keeps the stored width for used entries. Mode "C" shrinks to 24 pixels and
        ' records "C". Any other code leaves the geometry just copied and records nothing.
        Select Case dtIndex_Form_002_Mode
            Case "O"
                Select Case dtIndex(dtIndex_Form_002_Entry - 1).Status
                    ' Unused entries (status N or Z) get special handling. Any used status falls
                    ' to Case Else and is recorded as open.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode no drops are accepted. dtOption_Select_49 decides
                                ' how unused entries start: 0 keeps them open, 1 collapses them to
                                ' 24 pixels. Any other value leaves Mode untouched.
                                Friend_Index_Button.AllowDrop = False

                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_002_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_002_Entry - 1).Mode = "C"
                                    Case Else
                                End Select
                            Case "Mente"
                                ' In Mente mode only status "N" accepts drops, so a "Z" entry
                                ' cannot be replaced by drag and drop.
                                If dtIndex(dtIndex_Form_002_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If

                                dtIndex(dtIndex_Form_002_Entry - 1).Mode = "O"
                            Case Else
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_002_Entry - 1).Mode = "O"
                End Select
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_002_Entry - 1).Mode = "C"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Entry point for other forms: they set dtIndex_Form_002_Mode to a command and call this. The
    ''' geometry is reloaded from the entry on every call, so a changed Top, Left, Width or Height
    ''' in dtIndex takes effect before the command runs.
    ''' </summary>
    Public Sub Friend_Index_002_Control()
        Me.Top = dtIndex(dtIndex_Form_002_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_002_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_002_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_002_Entry - 1).Height

        Select Case dtIndex_Form_002_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_002_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_002_Entry - 1).Status
                    Case "N", "Z"
                        ' AllowDrop gets the same result as in Load: true only for status "N"
                        ' while in Mente mode.
                        If dtIndex(dtIndex_Form_002_Entry - 1).Status = "N" And dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If

                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_002_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_002_Entry - 1).Mode = "C"
                                    Case Else
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_002_Entry - 1).Mode = "O"
                            Case Else
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_002_Entry - 1).Mode = "O"
                End Select
            ' "S" only paints the selection colors. A later "R" call goes through
            ' Friend_Image_SetUP, which sets the normal colors again.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_002_Entry - 1).Mode = "C"
            ' "E" marks the entry open and simulates a click, so Friend_Index_Button_Click runs
            ' under the current Proc mode. In Menu mode that launches the target; in Mente mode it
            ' toggles the check mark.
            Case "E"
                dtIndex(dtIndex_Form_002_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' "T" records "T" in the shared entry before closing, so code that reads dtIndex can
            ' tell this form is gone. "P" and "Q" are accepted and do nothing.
            Case "T"
                dtIndex(dtIndex_Form_002_Entry - 1).Mode = "T"
                Me.Close()
                MyBase.Dispose()
            Case "P", "Q"
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the font, caption, colors and icon entirely from the current entry and
    ''' ptButton_Index. It is called from Load, from the "R" command and after every Mente check
    ''' toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptColor_No As Int32
        Dim ptFont_Name As Font

        ' The old font is kept so it can be disposed after the new one is assigned. The IsNot test
        ' stops it from disposing a font that is still in use.
        ptFont_Name = Friend_Index_Button.Font

        ' Maps 0, 1 and 2 to 9, 9.5 and 10 point bold. Any other value is written back to the
        ' shared option as 0 and drawn at 9 point.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptFont_Name.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptFont_Name.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptFont_Name.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptFont_Name.FontFamily, 9, FontStyle.Bold)
        End Select

        If ptFont_Name IsNot Friend_Index_Button.Font Then ptFont_Name.Dispose()
        ptFont_Name = Friend_Index_Image_Button.Font
        Friend_Index_Image_Button.Font = New Font(ptFont_Name.FontFamily, 5.25)
        If ptFont_Name IsNot Friend_Index_Image_Button.Font Then ptFont_Name.Dispose()

        ' Statuses A, D and H are used entries, drawn from ptButton_Index. N and Z are unused
        ' entries, drawn from dtIndex_Not_Use. Any other status only gets the anchor color below.
        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(dtIndex_Form_002_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_002_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03
                                    Case Else
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04
                            Case Else
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04
                            Case Else
                        End Select

                        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03
                            Case Else
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04
                            Case Else
                        End Select

                        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03
                            Case Else
                        End Select
                    Case Else
                End Select

                ' Only status "A" with Color_Mode "N" picks colors by ID: "F" and "W" get the
                ' folder colors, "C", "L" and "U" get the shortcut button colors, and anything
                ' else gets the file colors.
                Select Case dtIndex(dtIndex_Form_002_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_002_Entry - 1).ID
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
                            ' Color_B_No and Color_F_No are 1-based positions in dtIndex_Color,
                            ' and 0 keeps the current color. For example, Color_B_No = 3 builds
                            ' the background from the ARGB values of dtIndex_Color(2).
                            Case "S"
                                If dtIndex(dtIndex_Form_002_Entry - 1).Color_B_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_002_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No, dtIndex_Color(ptColor_No - 1).Color_R_No, dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_002_Entry - 1).Color_F_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_002_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No, dtIndex_Color(ptColor_No - 1).Color_R_No, dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                            Case Else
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

                ' ptColor_No is reused here as the 1-based image number into whichever icon table
                ' Image_ID selects.
                ptColor_No = dtIndex(dtIndex_Form_002_Entry - 1).Image_Number
                ' Priority order: a check mark "C" wins, then deleted status "D", then the entry's
                ' own icon. An unknown Image_ID clears the icon.
                Select Case dtIndex(dtIndex_Form_002_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_002_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptColor_No - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptColor_No - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptColor_No - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptColor_No - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select

            ' "N" uses the shared not-use text and colors. "Z" uses the same text with the deleted
            ' colors. The icon appears only when Index_Icon_Mode is "S", and Index_Text_Mode "C"
            ' centres the text instead of aligning it left.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_002_Entry - 1).Check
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
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_002_Entry - 1).Check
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
            Case Else
        End Select

        ' Runs for every status. Anchor "A" gives the icon button a gray background; any other
        ' value gives black.
        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' Handles hover over the form and both buttons, so pointing anywhere on it expands it. In Menu
    ''' mode a used entry widens to its stored width and is marked "O". Unused entries and Mente
    ''' mode ignore hover, and nothing here collapses the form.
    ''' </summary>
    Private Sub Friend_Index_002_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_002_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_002_Entry - 1).Status = "Z" Then
                    Exit Sub
                End If

                Me.Width = dtIndex(dtIndex_Form_002_Entry - 1).Width
                dtIndex(dtIndex_Form_002_Entry - 1).Mode = "O"
            Case "Mente"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' The button is disabled while the mode-specific handler runs and enabled again afterwards.
    ''' Any Proc mode other than Menu or Mente does nothing.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
            Case Else
        End Select
        Friend_Index_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Launches the entry's target. Each successful start records its path through
    ''' dtHistory_Add_Path and Friend_Module_History_Data_Update. Each failure shows a short message
    ''' placed at Me.Left + Me.Width, just to the right of this form.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim ptSetting As New ProcessStartInfo

        ' Statuses "A" and "H" launch according to ID. "D", "N" and "Z" only show a warning.
        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_002_Entry - 1).ID
                    Case "F", "W"
                        ' When dtOption_Select_29 is 0, the path goes into dtOption_Folder_01 and
                        ' is saved through Friend_Module_Registry_Sub_Folder_Save before
                        ' Friend_of_Filer.exe is started from dcProgram_Home_Dir with arguments "1
                        ' REG". Any other value opens the folder in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_002_Entry - 1).Path

                                Friend_Module_Registry_Sub_Folder_Save()

                                ptSetting.FileName = dcProgram_Home_Dir + "\Friend_of_Filer.exe"
                                ptSetting.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(ptSetting)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_002_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350

                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_002_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_002_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350

                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try
                        End Select
                    ' Opens the control panel. Unlike the other targets, it adds no history entry.
                    Case "C"
                        Try
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350

                            dtShort_Msg = "*W コントロールパネルの展開" + vbCrLf + "コントロールパネルにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' The stored path is passed straight to Process.Start, so the shell decides
                    ' how to open it.
                    Case "L", "U"
                        Try
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_002_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_002_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' With Image_ID "P", the program comes from dtParg_Icon at the 1-based
                    ' Image_Number, also stored in the shared dtParg_Icon_Entry. The entry path is
                    ' wrapped in double quotes so a path containing spaces arrives as one
                    ' argument.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_002_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_002_Entry - 1).Image_Number
                                ptSetting.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptSetting.Arguments = """" + dtIndex(dtIndex_Form_002_Entry - 1).Path + """"
                                Try
                                    System.Diagnostics.Process.Start(ptSetting)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_002_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350

                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_002_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_002_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350

                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try
                        End Select
                    Case Else
                End Select
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "未登録のエントリです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case Else
        End Select

        ' Runs after every branch, including failed starts and message-only cases, so a Menu click
        ' always collapses the form and asks Friend_Menu_Form to close the index.
        Me.Width = 24
        dtIndex(dtIndex_Form_002_Entry - 1).Mode = "C"
        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    ''' <summary>
    ''' Flips Check between "C" and a single space, then redraws so the check-mark icon appears or
    ''' disappears at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_002_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_002_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_002_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' In Menu mode the icon button toggles between the stored width (Mode "O") and 24 pixels (Mode
    ''' "C"). Mente mode ignores it.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_002_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_002_Entry - 1).Width
                    dtIndex(dtIndex_Form_002_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_002_Entry - 1).Mode = "C"
                End If
            Case "Mente"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Reacts to the right button only. In Menu mode a used entry opens the property view. In Mente
    ''' mode every status goes to the edit routine, which refuses N and Z itself.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_002_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Passes its inputs through shared fields: the form's position, the entry in dtIndex_Update
    ''' and the captions in dtButton_Edit. ShowDialog blocks until the dialog closes, which is then
    ''' disposed. Only a return of "N" writes both back and asks Folder_Mente_Form to close; any
    ''' other return drops the edits.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If dtIndex(dtIndex_Form_002_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_002_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" + vbCrLf + "未使用のインデックスはメンテナンスできません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If

        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width

        dtIndex_Update = dtIndex(dtIndex_Form_002_Entry - 1)

        dtButton_Edit = ptButton_Index

        Friend_Mente_Index_Update_Form.ShowDialog()
        Friend_Mente_Index_Update_Form.Dispose()

        If dtUpdate_Form_Return = "N" Then
            dtIndex(dtIndex_Form_002_Entry - 1) = dtIndex_Update
            ptButton_Index = dtButton_Edit

            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        End If
    End Sub

    ''' <summary>
    ''' The entry is published in dtIndex_Property before the property form is shown. Show does not
    ''' wait, so this method returns at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        dtIndex_Property = dtIndex(dtIndex_Form_002_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub

    ''' <summary>
    ''' Drops only reach this handler when AllowDrop is true, which means status "N" in Mente mode.
    ''' File-drop data gets the Copy effect; other data keeps the default effect.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            ' ドロップされたのがファイルだった場合
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Collects dropped paths into dtDrop_Path and leaves the real work to the timer. The timer is
    ''' stopped first so a pending tick from an earlier drop cannot run against half-filled buffers.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        Friend_Drop_Timer_002.Stop()
        Friend_Drop_Timer_002.Enabled = False

        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' ファイルをドロップした場合の処理

            ' ドロップされたファイル一覧を取得(配列)
            Dim ptDrop_Files As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())

            ' Directories are stored as "P" and files as "F". A path that is neither is skipped
            ' and not counted. The loop stops once a second path is counted and sets status "O";
            ' for example, with three files dropped, the count reaches 2 at the second and the
            ' third is never checked.
            For Each ptFile As String In ptDrop_Files

                If IO.Directory.Exists(ptFile) Then
                    ' ドロップされたのがフォルダの場合

                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFile

                ElseIf IO.File.Exists(ptFile) Then
                    ' ドロップされたのがファイルの場合

                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFile

                End If

                ' ファイルの件数が二件以上あった場合は処理中止
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            ' コピー可能であることを知らせる"アイコン"を表示する
            e.Effect = DragDropEffects.Copy
        End If

        ' The timer is restarted even when nothing valid was collected, so the tick can show the
        ' "nothing to register" message.
        Friend_Drop_Timer_002.Interval = 500
        Friend_Drop_Timer_002.Enabled = True
    End Sub

    ''' <summary>
    ''' Resetting the count to 1 means only the first dropped path is registered, even when two were
    ''' collected.
    ''' </summary>
    Private Sub Friend_Drop_Timer_002_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_002.Tick
        Friend_Drop_Timer_002.Stop()
        Friend_Drop_Timer_002.Enabled = False

        If dtDrop_Index_Use_Entry > 0 Then
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()

            Dim ptMax As Int16 = dtDrop_Index_Use_Entry
            ' dtDrop_Index_Entry is a shared variable used as the loop counter. dtIndex_Param
            ' carries each entry into Friend_Module_New_Index_Make and
            ' Friend_Module_New_Index_Button_Make and back out to dtIndex_Drop.
            For dtDrop_Index_Entry = 1 To ptMax
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next

            ' The new entry replaces this one whole, then the old Anchor is restored: "A" stays
            ' "A" and every other value becomes "N". Afterwards Folder_Mente_Form is asked to
            ' close.
            Select Case dtIndex(dtIndex_Form_002_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_002_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_002_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_002_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_002_Entry - 1).Anchor = "N"
            End Select
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' This message is placed 36 pixels from the form's left edge rather than at its right
            ' edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
