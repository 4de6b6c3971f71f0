''' <summary>
''' Shows one index entry as a strip with a main button and a small image button, and acts on it
''' according to the shared index record in dtIndex at dtIndex_Form_026_Entry. Load and the public
''' Friend_Index_026_Control both take the form's bounds from that record, then read the shared
''' command in dtIndex_Form_026_Mode to open, collapse to a 24-pixel strip, highlight, redraw, click
''' or close the form, writing the resulting Mode back into the record. Friend_Image_SetUP builds
''' the caption, colors and icon from the record, from ptButton_Index and from the option settings,
''' and runs again whenever the record changes. In "Menu" mode a click launches the entry's path and
''' then collapses the strip and asks the menu form to close its indexes. In "Mente" mode a click
''' toggles a check mark, a right-click opens the editor, and a file drop is collected and then
''' turned into a new index record by a 500 ms one-shot timer.
''' </summary>
Public Class Friend_Index_026_Form
    ''' <summary>
    ''' One-based position of this form's button text in dtButton_Index; Load reads zero-based slot
    ''' 25 from it.
    ''' </summary>
    Dim ptButton_Entry As Int16 = 26

    ''' <summary>
    ''' Button text record for this entry, set in Load and replaced after a successful edit;
    ''' Friend_Image_SetUP builds the caption from its Button_01 to Button_04 fields.
    ''' </summary>
    Dim ptButton_Index As Dummy_Button

    ''' <summary>
    ''' Entry numbers are one-based, hence every "- 1" when indexing dtIndex; the bounds are applied
    ''' before the caption and icon are set up and before the mode decides whether the width stays
    ''' or shrinks.
    ''' </summary>
    Private Sub Friend_Index_026_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        '
        Me.Top = dtIndex(dtIndex_Form_026_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_026_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_026_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_026_Entry - 1).Height
        '
        Me.Text = "Friend of Shortcut_Index_026_Proc"
        '
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        '
        Call Friend_Image_SetUP()
        '
        Select Case dtIndex_Form_026_Mode
            ' "C" shrinks the form to 24 pixels wide and records Mode "C", which the image-button
            ' click later reads to know it must reopen the strip.
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_026_Entry - 1).Mode = "C"
            ' "O" keeps the stored width set above; for entries with status "N" or "Z" the Menu or
            ' Mente mode decides whether drops are taken and whether the form starts collapsed.
            Case "O"

                Select Case dtIndex(dtIndex_Form_026_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode drops are refused, and option 49 chooses whether
                                ' these entries start open (0) or collapsed (1); any other value
                                ' leaves Mode as it was.
                                Friend_Index_Button.AllowDrop = False
                                '
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_026_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_026_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode only an "N" entry accepts file drops, so a dropped
                                ' file can fill that slot, while a "Z" entry refuses them; both
                                ' stay open.
                                If dtIndex(dtIndex_Form_026_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_026_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        ' Entries with any other status always open at full width.
                        dtIndex(dtIndex_Form_026_Entry - 1).Mode = "O"
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Called by other forms after they set dtIndex_Form_026_Mode; the bounds are re-read first, so
    ''' every command also moves or resizes the form to match the record.
    ''' </summary>
    Public Sub Friend_Index_026_Control()
        Me.Top = dtIndex(dtIndex_Form_026_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_026_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_026_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_026_Entry - 1).Height
        '
        Select Case dtIndex_Form_026_Mode
            ' "S" only paints the main button in the selection colors; Mode and the rest of the
            ' look are left unchanged.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                ' "R" rebuilds font, caption, colors and icon from the current record, for example
                ' after the record has been replaced.
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_026_Entry - 1).Mode = "C"
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_026_Entry - 1).Width
                '
                Select Case dtIndex(dtIndex_Form_026_Entry - 1).Status
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(dtIndex_Form_026_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        ' Same Menu/Mente split as Load, except that the drop flag has already
                        ' been decided above for both modes.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_026_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_026_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_026_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_026_Entry - 1).Mode = "O"
                End Select
            ' "E" opens the entry and simulates a click, which runs the Menu or Mente click
            ' handling; in Menu mode that handling ends by collapsing the strip to "C" again.
            Case "E"
                dtIndex(dtIndex_Form_026_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Mode "T" is written before closing so the shared record shows the form is gone;
                ' Dispose follows Close to release the form's resources.
                dtIndex(dtIndex_Form_026_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            ' "P" and "Q" do nothing beyond the bounds applied at the top.
            Case "P", "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Called from Load, from the "R" command and after each Mente click; statuses other than A, D,
    ''' H, N and Z leave caption, colors and icon untouched, while the Anchor color at the end is
    ''' always applied.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptButton_Font, ptImage_Font As Font
        Dim ptColor As Integer
        '
        ptButton_Font = Friend_Index_Button.Font
        ' The current fonts are kept so they can be released once the replacements are assigned.
        ptImage_Font = Friend_Index_Image_Button.Font
        '
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9.5F, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        '
        Friend_Index_Image_Button.Font = New Font(ptImage_Font.FontFamily, 5.25F)
        ' IsNot compares references, so a font is disposed only when a new object actually
        ' replaced it and never while still in use.
        If ptButton_Font IsNot Friend_Index_Button.Font Then ptButton_Font.Dispose()
        If ptImage_Font IsNot Friend_Index_Image_Button.Font Then ptImage_Font.Dispose()
        '
        Select Case dtIndex(dtIndex_Form_026_Entry - 1).Status
            ' Registered, held and deleted entries build their caption from ptButton_Index and
            ' their colors from Status.
            Case "A", "D", "H"
                ' Every known type starts with Button_01 and Button_02; "S" adds nothing, "M" adds
                ' Button_04 when Fuka_Line is "Y" or else Button_03 when Comment_Line is "Y", and
                ' "L" and "X" can add both. For example "L" with both flags "Y" shows Button_01,
                ' Button_02, Button_04, Button_03 on four lines; an unknown type keeps the old
                ' text.
                Select Case dtIndex(dtIndex_Form_026_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_026_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                            Case "N"
                                If dtIndex(dtIndex_Form_026_Entry - 1).Comment_Line = "Y" Then
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                                End If
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_026_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End If
                        If dtIndex(dtIndex_Form_026_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                        End If
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_026_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End If
                        If dtIndex(dtIndex_Form_026_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                        End If
                End Select
                Select Case dtIndex(dtIndex_Form_026_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" takes option colors by ID: "F"/"W" folder colors,
                        ' "C"/"L"/"U" shortcut colors, any other ID file colors; "S" takes custom
                        ' palette colors, and other values keep the current colors.
                        Select Case dtIndex(dtIndex_Form_026_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_026_Entry - 1).ID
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
                                ' Color numbers are one-based indices into dtIndex_Color and 0
                                ' keeps the current color; for example Color_B_No 3 builds the
                                ' back color from the A, R, G, B values of dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_026_Entry - 1).Color_B_No > 0 Then
                                    ptColor = dtIndex(dtIndex_Form_026_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor - 1).Color_A_No, dtIndex_Color(ptColor - 1).Color_R_No, dtIndex_Color(ptColor - 1).Color_G_No, dtIndex_Color(ptColor - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_026_Entry - 1).Color_F_No > 0 Then
                                    ptColor = dtIndex(dtIndex_Form_026_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor - 1).Color_A_No, dtIndex_Color(ptColor - 1).Color_R_No, dtIndex_Color(ptColor - 1).Color_G_No, dtIndex_Color(ptColor - 1).Color_B_No)
                                End If
                        End Select
                    ' Held entries use the hold colors and deleted entries the delete colors,
                    ' whatever their Color_Mode.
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
                '
                ptColor = dtIndex(dtIndex_Form_026_Entry - 1).Image_Number
                '
                If dtIndex(dtIndex_Form_026_Entry - 1).Check = "C" Then
                    ' A checked entry shows image 9 of the main form's image list, which takes
                    ' priority over both the deleted picture and the entry's own icon.
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                Else
                    If dtIndex(dtIndex_Form_026_Entry - 1).Status = "D" Then
                        ' A deleted entry shows image 7 of the same list instead of its own icon.
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                    Else
                        ' Image_ID selects the icon table and Image_Number, held in ptColor here,
                        ' is a one-based index into it; for example "F" with number 4 shows
                        ' dtIcon_Folder(3). An unknown ID clears the image.
                        Select Case dtIndex(dtIndex_Form_026_Entry - 1).Image_ID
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
                    End If
                End If
            Case "N"
                ' Unused entries take their text, colors, optional icon and text alignment from
                ' the shared dtIndex_Not_Use settings.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                '
                If dtIndex(dtIndex_Form_026_Entry - 1).Check = "C" Then
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                Else
                    If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                        Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                    Else
                        Friend_Index_Image_Button.BackgroundImage = Nothing
                    End If
                End If
                '
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
                '
            Case "Z"
                ' "Z" is drawn like "N" except for the delete colors, so the two can be told
                ' apart.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                '
                If dtIndex(dtIndex_Form_026_Entry - 1).Check = "C" Then
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                Else
                    If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                        Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                    Else
                        Friend_Index_Image_Button.BackgroundImage = Nothing
                    End If
                End If
                '
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
                '
        End Select

        ' Runs for every status: an anchored entry gets a gray image button, all others black.
        Select Case dtIndex(dtIndex_Form_026_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        '
        Friend_Index_Image_Button.Text = ""
    End Sub

    ''' <summary>
    ''' In Menu mode hovering over any part of the strip opens a collapsed registered entry to full
    ''' width; "N" and "Z" entries keep their state, and Mente mode ignores hovering.
    ''' </summary>
    Private Sub Friend_Index_026_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, _
    Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If Not (dtIndex(dtIndex_Form_026_Entry - 1).Status = "N" _
                    Or dtIndex(dtIndex_Form_026_Entry - 1).Status = "Z") Then
                    Me.Width = dtIndex(dtIndex_Form_026_Entry - 1).Width
                    dtIndex(dtIndex_Form_026_Entry - 1).Mode = "O"
                End If
            Case "Mente"

        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the Menu or Mente handling runs; in any other proc mode
        ' the click does nothing.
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
    ''' Launches the entry by Status and ID; a launch that succeeds is added to history, one that
    ''' throws shows a short warning at the form's right edge, and every outcome ends with the strip
    ''' collapsed and the menu form asked to close its indexes.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim fpName As New ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_026_Entry - 1).Status
            ' Only "A" and "H" entries launch anything; an ID outside F, W, C, L, U and D does
            ' nothing here but still collapses the strip afterwards.
            Case "A", "H"

                Select Case dtIndex(dtIndex_Form_026_Entry - 1).ID
                    Case "F", "W"
                        ' With option 29 at 0 the folder is stored in dtOption_Folder_01 and saved
                        ' to the registry before the executable in dcProgram_Home_Dir is started
                        ' with the arguments "1 REG".
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_026_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                '
                                fpName.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"

                                fpName.Arguments = "1 REG"
                                ' History is updated only after Process.Start returns without
                                ' throwing, so a failed launch leaves no history entry.
                                Try
                                    System.Diagnostics.Process.Start(fpName)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_026_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            ' Any other option value opens the folder in Explorer with the path as
                            ' the argument.
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_026_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_026_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' "C" opens the Control Panel; it has no path of its own, so nothing is added
                    ' to history.
                    Case "C"
                        Try
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbNewLine & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' "L" and "U" pass the stored path itself to Process.Start.
                    Case "L", "U"
                        Try
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_026_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_026_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_026_Entry - 1).Image_ID
                            ' A "D" entry whose Image_ID is "P" is opened by the program whose
                            ' path is stored in dtParg_Icon at Image_Number, with the entry path
                            ' wrapped in quotes so a path with spaces arrives as one argument;
                            ' dtParg_Icon_Entry is shared state and keeps that number afterwards.
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_026_Entry - 1).Image_Number
                                fpName.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                fpName.Arguments = """" & dtIndex(dtIndex_Form_026_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(fpName)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_026_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            ' Other "D" entries are opened through Explorer.
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_026_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_026_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' Deleted and unused entries only warn; nothing is started.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        '
        Me.Width = 24
        ' Reached after every status, including warnings, so the strip always collapses after a
        ' Menu click.
        dtIndex(dtIndex_Form_026_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space, so any value other than "C" becomes "C"; the
    ''' redraw then shows or removes the check image at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_026_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_026_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_026_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' In Menu mode the image button toggles between the 24-pixel strip and the stored width,
    ''' keeping Mode in step; Mente mode ignores it.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_026_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_026_Entry - 1).Width
                    dtIndex(dtIndex_Form_026_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_026_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button is handled: in Menu mode it opens the property view for registered
        ' entries, in Mente mode the editor.
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_026_Entry - 1).Status
                        Case "N", "Z"
                            'Dont Use
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unused entries are refused with a warning; otherwise the form's position, the record and the
    ''' button text go into shared slots for the editor, which is shown modally.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        '
        If dtIndex(dtIndex_Form_026_Entry - 1).Status = "N" _
        Or dtIndex(dtIndex_Form_026_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbNewLine & "未使用のインデックスはメンテナンスできません。"
            '
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If
        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width
        '
        dtIndex_Update = dtIndex(dtIndex_Form_026_Entry - 1)
        dtButton_Edit = ptButton_Index
        '
        Friend_Mente_Index_Update_Form.ShowDialog()
        ' Disposing the default-instance form after ShowDialog means the next access creates a
        ' fresh editor.
        Friend_Mente_Index_Update_Form.Dispose()
        '
        If dtUpdate_Form_Return = "N" Then
            dtIndex(dtIndex_Form_026_Entry - 1) = dtIndex_Update
            ptButton_Index = dtButton_Edit
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        End If
    End Sub

    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' The record is placed in dtIndex_Property before the property form is shown, modelessly,
        ' so the form can read it.
        dtIndex_Property = dtIndex(dtIndex_Form_026_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub

    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' Only file-drop data gets the Copy effect; other data keeps the default effect and is not
        ' dropped. These drag events reach the button only when AllowDrop was set true.
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' A pending timer is stopped so a second drop restarts the wait instead of letting the
        ' earlier one run.
        Friend_Drop_Timer_026.Stop()
        Friend_Drop_Timer_026.Enabled = False
        '
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        '
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim dragFile() As String
            '
            dragFile = CType(e.Data.GetData(
                DataFormats.FileDrop), String())

            ' Paths that exist neither as folder ("P") nor as file ("F") are skipped; for example
            ' dropping a missing path, a file and a folder records the file as entry 1 and the
            ' folder as entry 2.
            For Each pFile As String In dragFile
                If IO.Directory.Exists(pFile) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = pFile
                ElseIf IO.File.Exists(pFile) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = pFile
                End If
                ' Once a second path is recorded the status becomes "O" and the loop stops, so at
                ' most two paths are kept.
                If (dtDrop_Index_Use_Entry > 1) Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        '
        Friend_Drop_Timer_026.Interval = 500
        ' The index is built in the Tick handler about 500 ms later rather than in the drop event;
        ' the timer starts even when nothing usable was dropped, and Tick then shows the warning.
        Friend_Drop_Timer_026.Enabled = True
    End Sub

    ''' <summary>
    ''' One-shot: the timer stops itself first so the work runs once per drop.
    ''' </summary>
    Private Sub Friend_Drop_Timer_026_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_026.Tick
        Dim ptLast As Int16
        '
        Friend_Drop_Timer_026.Stop()
        Friend_Drop_Timer_026.Enabled = False
        '
        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first collected path becomes an index even
            ' when two were collected.
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            '
            ptLast = dtDrop_Index_Use_Entry
            ' dtDrop_Index_Entry is a shared variable used as the loop counter; each path goes
            ' through dtIndex_Param, which the two builder routines fill in and which is then
            ' stored back into dtIndex_Drop.
            For dtDrop_Index_Entry = 1 To ptLast
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The new record replaces this entry entirely, but the Anchor flag is kept as "A" when
            ' it was set and becomes "N" otherwise, before the maintenance form is asked to close
            ' its indexes.
            Select Case dtIndex(dtIndex_Form_026_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_026_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_026_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_026_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_026_Entry - 1).Anchor = "N"
            End Select
            '
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' With no usable path the warning is placed 36 pixels in from the form's left edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            '
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
