''' <summary>
''' Displays index tab number 36: its position, size, colours, text and icon come from the shared
''' dtIndex entry at dtIndex_Form_036_Entry - 1 and from the text lines in dtButton_Index(35). Load
''' and Friend_Index_036_Control first apply the stored geometry, then use a mode code to choose
''' between the stored width and a collapsed 24-pixel width, writing the chosen mode back to the
''' entry's Mode field. Friend_Image_SetUP repaints the text, colours and icon from the entry's
''' Status, and it runs again after any change to the entry. In "Menu" mode a click launches the
''' entry's target and collapses the tab. In "Mente" mode a click toggles a check mark, a
''' right-click opens an edit dialog, and paths dropped on the button are collected and then turned
''' into a new entry by a one-shot 500 ms timer.
''' </summary>
Public Class Friend_Index_036_Form
    ''' <summary>
    ''' One-based slot number of this tab; Load uses it to read element 35 of dtButton_Index.
    ''' </summary>
    Dim ptButton_Entry As Int16 = 36
    ''' <summary>
    ''' Supplies Button_01 to Button_04 to Friend_Image_SetUP; it is replaced when the edit dialog
    ''' returns "N".
    ''' </summary>
    Dim ptButton_Index As Dummy_Button
    Private Sub Friend_Index_036_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Colours and geometry are copied before anything else so the form first appears where the
        ' entry says; dtIndex_Form_036_Entry is one-based, hence every "- 1".
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(dtIndex_Form_036_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_036_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_036_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_036_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_036_Proc"
        ' Must be set before Friend_Image_SetUP, which builds the button text from ptButton_Index.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Call Friend_Image_SetUP()
        ' "C" collapses the tab to 24 pixels wide. Mode codes other than "C" and "O" keep the
        ' stored width and leave the entry's Mode unchanged.
        Select Case dtIndex_Form_036_Mode
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_036_Entry - 1).Mode = "C"
            Case "O"
                Select Case dtIndex(dtIndex_Form_036_Entry - 1).Status
                    ' Entries with status "N" or "Z" are drawn from dtIndex_Not_Use. Their open or
                    ' collapsed state depends on the processing mode.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode these entries refuse drops. dtOption_Select_49
                                ' chooses whether they start open (0) or collapsed (1); any other
                                ' value leaves Mode as it was.
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_036_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_036_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode only "N" accepts drops, so an empty slot can be
                                ' filled by dragging files while a "Z" slot cannot.
                                If dtIndex(dtIndex_Form_036_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_036_Entry - 1).Mode = "O"
                        End Select
                    ' Every other status keeps the stored width and is recorded as open.
                    Case Else
                        dtIndex(dtIndex_Form_036_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Called from other forms after they set the shared dtIndex_Form_036_Mode to a command code.
    ''' The geometry is reloaded first, so each command starts from the stored layout. For example,
    ''' "C" leaves a stored 200-pixel tab 24 pixels wide.
    ''' </summary>
    Public Sub Friend_Index_036_Control()
        Me.Top = dtIndex(dtIndex_Form_036_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_036_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_036_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_036_Entry - 1).Height
        Select Case dtIndex_Form_036_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_036_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_036_Entry - 1).Status
                    ' Drop permission is recomputed on every call, because the processing mode may
                    ' have changed since Load.
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(dtIndex_Form_036_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        ' Same open-or-collapse choice as in Load, driven by dtOption_Select_49 in
                        ' Menu mode.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_036_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_036_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_036_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_036_Entry - 1).Mode = "O"
                End Select
            ' "S" only switches to the selection colours; the text, icon and Mode stay as they
            ' were.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' "R" repaints text, colours and icon from the current entry, for use after dtIndex
            ' has been changed elsewhere.
            Case "R"
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_036_Entry - 1).Mode = "C"
            ' "E" marks the tab open and raises the button's Click, so the Menu or Mente click
            ' path runs as if the user clicked. In Menu mode that path collapses the tab again.
            Case "E"
                dtIndex(dtIndex_Form_036_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' "T" records "T" in the entry before closing and disposing the form, so this instance
            ' must not be called after this point.
            Case "T"
                dtIndex(dtIndex_Form_036_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            ' "P" and "Q" get only the geometry reload above.
            Case "P", "Q"
        End Select
    End Sub
    ''' <summary>
    ''' The new fonts are assigned before the old ones are disposed, and an old font is disposed
    ''' only if the control no longer holds that same object.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim siColor_Index As Integer
        Dim dcForm_Font As Font = Friend_Index_Button.Font
        Dim dcImage_Font As Font = Friend_Index_Image_Button.Font
        ' dtOption_Select_25 selects a bold size of 9, 9.5 or 10 points. An out-of-range value is
        ' reset to 0 in the shared option, so later calls see 0.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(dcForm_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(dcForm_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(dcForm_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(dcForm_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(dcImage_Font.FontFamily, 5.25)
        If dcForm_Font IsNot Friend_Index_Button.Font Then dcForm_Font.Dispose()
        If dcImage_Font IsNot Friend_Index_Image_Button.Font Then dcImage_Font.Dispose()

        ' Statuses "A", "D" and "H" use the entry's own text lines, "N" and "Z" use the
        ' dtIndex_Not_Use placeholder, and any other status leaves text, colours and icon
        ' unchanged.
        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Status
            Case "A", "D", "H"
                ' Index_Type sets the line count. "S" shows two lines. "M" adds at most one line,
                ' and Button_04 (Fuka_Line "Y") wins over Button_03. "L" and "X" can add both
                ' lines, Button_04 first. For example, "L" with both flags "Y" shows 01, 02, 04,
                ' 03.
                Select Case dtIndex(dtIndex_Form_036_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_036_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select
                ' The colours follow the status: "A" uses its Color_Mode, "H" uses the hold
                ' colours and "D" uses the delete colours.
                Select Case dtIndex(dtIndex_Form_036_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" picks colours by ID: folder colours for "F" and "W",
                        ' shortcut-button colours for "C", "L" and "U", and file colours for
                        ' anything else. "S" uses palette entries, and any other Color_Mode keeps
                        ' the current colours.
                        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_036_Entry - 1).ID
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
                                ' Colour numbers are one-based indexes into dtIndex_Color, and 0
                                ' keeps the current colour. For example, Color_B_No 3 reads
                                ' dtIndex_Color(2) and builds the ARGB value from its four
                                ' components.
                                If dtIndex(dtIndex_Form_036_Entry - 1).Color_B_No > 0 Then
                                    siColor_Index = dtIndex(dtIndex_Form_036_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(siColor_Index - 1).Color_A_No, dtIndex_Color(siColor_Index - 1).Color_R_No,
                                        dtIndex_Color(siColor_Index - 1).Color_G_No, dtIndex_Color(siColor_Index - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_036_Entry - 1).Color_F_No > 0 Then
                                    siColor_Index = dtIndex(dtIndex_Form_036_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(siColor_Index - 1).Color_A_No, dtIndex_Color(siColor_Index - 1).Color_R_No,
                                        dtIndex_Color(siColor_Index - 1).Color_G_No, dtIndex_Color(siColor_Index - 1).Color_B_No)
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
                ' Icon precedence: a checked entry ("C") always shows image 9 of the main form's
                ' list, and otherwise status "D" shows image 7. Failing both, Image_ID picks one
                ' of four one-based tables by Image_Number, so Image_Number must be at least 1 for
                ' "A", "F", "I" and "P".
                Dim siImage_Number As Integer = dtIndex(dtIndex_Form_036_Entry - 1).Image_Number
                Select Case dtIndex(dtIndex_Form_036_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_036_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(siImage_Number - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(siImage_Number - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(siImage_Number - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(siImage_Number - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' Status "N" uses the placeholder's text and colours. Its icon is shown only when
            ' Index_Icon_Mode is "S", and Index_Text_Mode "C" centres the text while any other
            ' value left-aligns it.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_036_Entry - 1).Check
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
            ' Status "Z" matches "N" except that it takes the delete colours instead of the
            ' placeholder colours.
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_036_Entry - 1).Check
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
        ' The image strip turns gray when Anchor is "A" and black otherwise. Its text is cleared
        ' so that only the background image shows.
        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' In Menu mode, hovering over the form or either button opens a collapsed tab to its stored
    ''' width, except for "N" and "Z" entries. Hovering has no effect in Mente mode.
    ''' </summary>
    Private Sub Friend_Index_036_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If Not (dtIndex(dtIndex_Form_036_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_036_Entry - 1).Status = "Z") Then
                    Me.Width = dtIndex(dtIndex_Form_036_Entry - 1).Width
                    dtIndex(dtIndex_Form_036_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button is disabled while the handler runs so that a repeated click cannot start a
        ' second launch. It is enabled again once either path returns, including after a warning.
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
    ''' Launches the entry's target according to its status and ID. A successful launch is recorded
    ''' through dtHistory_Add_Path and the history update, and a failure shows a warning beside the
    ''' tab. Any other status only collapses the tab.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim drStartInfo As New ProcessStartInfo
        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_036_Entry - 1).ID
                    Case "F", "W"
                        ' For folders, dtOption_Select_29 value 0 starts Friend_of_Filer.exe from
                        ' the program directory with arguments "1 REG". The folder itself travels
                        ' through dtOption_Folder_01 and the registry save, not on the command
                        ' line. Any other value opens the folder in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_036_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                drStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                drStartInfo.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(drStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_036_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Each warning is placed at the tab's top, just past its
                                    ' current right edge, and at the width given here.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_036_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_036_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' ID "C" opens the Control Panel, and no history entry is recorded for it.
                    Case "C"
                        Try
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf & "コントロールパネルにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' IDs "L" and "U" pass the stored path straight to the shell, which chooses
                    ' how to open it.
                    Case "L", "U"
                        Try
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_036_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_036_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' ID "D" with Image_ID "P" opens the path with the program stored in
                    ' dtParg_Icon at Image_Number. The path is quoted so that spaces in it
                    ' survive. dtParg_Icon_Entry is left set as shared state.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_036_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_036_Entry - 1).Image_Number
                                drStartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                drStartInfo.Arguments = """" & dtIndex(dtIndex_Form_036_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(drStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_036_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            ' Any other Image_ID opens the path with Explorer.
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_036_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_036_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry shows a warning and nothing is launched.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "未登録のエントリです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' The tab is collapsed and the menu form is asked to close its index forms after every
        ' branch, whether the launch worked, failed or was refused.
        Me.Width = 24
        dtIndex(dtIndex_Form_036_Entry - 1).Mode = "C"
        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Toggles the check flag between "C" and a blank, then repaints so that image 9 appears or
    ''' disappears.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_036_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_036_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_036_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' In Menu mode a click on the image strip toggles the tab between its stored width and 24
    ''' pixels. Unlike hovering, this also works for "N" and "Z" entries.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_036_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_036_Entry - 1).Width
                    dtIndex(dtIndex_Form_036_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_036_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button acts. In Menu mode it opens the property view for used entries; in
        ' Mente mode it opens the edit path.
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_036_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Unused entries ("N" or "Z") only get a warning.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If dtIndex(dtIndex_Form_036_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_036_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf & "未使用のインデックスはメンテナンスできません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            ' The edit dialog works through shared fields: the caller's position, a copy of the
            ' entry in dtIndex_Update and the text lines in dtButton_Edit. It runs modally, and
            ' only a return of "N" writes both back and asks Folder_Mente_Form to close its index
            ' forms.
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_036_Entry - 1)
            dtButton_Edit = ptButton_Index
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_036_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hands the entry over through dtIndex_Property and shows the property form without blocking
    ''' this tab.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        dtIndex_Property = dtIndex(dtIndex_Form_036_Entry - 1)
        Call Friend_Property_Messge_Form.Show()

    End Sub

    ''' <summary>
    ''' Only file-drop data gets the Copy effect; any other data keeps the default effect, so it
    ''' cannot be dropped.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' The timer is stopped first so that a tick left pending from an earlier drop cannot
        ' process the list while it is being refilled.
        Friend_Drop_Timer_036.Stop()
        Friend_Drop_Timer_036.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Dim dcPath_Data() As String
            Dim siIndex As Int32
            dcPath_Data = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' Existing directories are stored with Mode "P" and existing files with Mode "F";
            ' paths that exist as neither are skipped. The loop stops once a second usable path is
            ' stored and sets status "O". For example, three dropped files give a count of 2 and
            ' status "O", while one file gives 1 and "N".
            For siIndex = 0 To dcPath_Data.Length - 1
                Dim psLine As String = dcPath_Data(siIndex)
                If System.IO.Directory.Exists(psLine) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = psLine
                ElseIf System.IO.File.Exists(psLine) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = psLine
                End If
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next siIndex
            e.Effect = DragDropEffects.Copy
        End If
        ' The entry is built in the timer tick 500 ms later, so the drop handler itself returns
        ' without doing that work.
        Friend_Drop_Timer_036.Interval = 500
        Friend_Drop_Timer_036.Enabled = True
    End Sub

    ''' <summary>
    ''' Stopping the timer makes each drop fire one tick. The count is forced to 1, so only the
    ''' first collected path becomes an entry even when two were stored.
    ''' </summary>
    Private Sub Friend_Drop_Timer_036_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_036.Tick
        Friend_Drop_Timer_036.Stop()
        Friend_Drop_Timer_036.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            Dim siMax As Int16 = dtDrop_Index_Use_Entry
            ' The shared dtDrop_Index_Entry serves as the loop variable. Each path passes through
            ' dtIndex_Param to the module routines that build the index entry and its button, and
            ' the result is copied back into dtIndex_Drop.
            For dtDrop_Index_Entry = 1 To siMax
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' This tab's entry is replaced by the first built entry. An Anchor of "A" is kept; any
            ' other value becomes "N". Folder_Mente_Form is then asked to close its index forms.
            Select Case dtIndex(dtIndex_Form_036_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_036_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_036_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_036_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_036_Entry - 1).Anchor = "N"
            End Select
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' When nothing usable was dropped, a warning appears 36 pixels right of the tab's left
            ' edge rather than past its current width.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub

End Class
