''' <summary>
''' Shows one index tab, entry 30 of the shared index table, as a small form placed at the bounds
''' stored in its dtIndex record. The form either collapses to a 24-pixel strip or opens to the
''' stored width. Its record's Mode is kept in step with that choice. In "Menu" mode a click starts
''' the registered folder, file or shortcut, records it in history and collapses the tab. In "Mente"
''' mode a click toggles the check mark, a right-click opens the update dialog, and a file drop
''' registers a new entry. Other forms drive it through Friend_Index_030_Control, after setting
''' dtIndex_Form_030_Mode to pick the action.
''' </summary>
Public Class Friend_Index_030_Form
    ''' <summary>
    ''' 1-based slot in dtButton_Index. Load subtracts 1, so this tab reads element 29.
    ''' </summary>
    Private ptButton_Entry As Short = 30
    ''' <summary>
    ''' Button text record whose Button_01 to Button_04 lines make up the index caption. It is
    ''' replaced after an accepted maintenance update.
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    ''' <summary>
    ''' Applies the colours and places the form at its record's bounds. It fetches the button
    ''' record, draws the face, and then picks the starting width and Mode from
    ''' dtIndex_Form_030_Mode.
    ''' </summary>
    Private Sub Friend_Index_030_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' dtIndex_Form_030_Entry is 1-based throughout this class, so entry 1 reads dtIndex(0).
        Me.Top = dtIndex(dtIndex_Form_030_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_030_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_030_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_030_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_030_Proc"

        ' This must come before Friend_Image_SetUP, which reads the caption lines from
        ' ptButton_Index for registered entries.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Call Friend_Image_SetUP()

        ' Load handles only "C" and "O". Any other value leaves the stored width and does not
        ' touch Mode.
        Select Case dtIndex_Form_030_Mode
            Case "C"
                ' 24 pixels is the collapsed width used by every collapse path here. The stored
                ' Width is what re-expands the tab.
                Me.Width = 24
                dtIndex(dtIndex_Form_030_Entry - 1).Mode = "C"
            Case "O"
                'ボタンの状況を判断inとopenを分離した理由は分かっているはずです。
                Select Case dtIndex(dtIndex_Form_030_Entry - 1).Status
                    ' Unused entries. In Menu mode they never accept drops, and option 49 decides
                    ' whether they start open (0) or collapsed (1). Any other option value leaves
                    ' the stored width and Mode unchanged.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_030_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_030_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In maintenance only an "N" entry takes drops. A "Z" entry has
                                ' dropping switched off.
                                If dtIndex(dtIndex_Form_030_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_030_Entry - 1).Mode = "O"
                        End Select
                    ' Every other status, registered or deleted, always starts open.
                    Case Else
                        dtIndex(dtIndex_Form_030_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub


    ''' <summary>
    ''' Entry point for other forms. The caller sets dtIndex_Form_030_Mode first. Bounds are re-read
    ''' from the record before the mode is checked, so a collapsed tab is re-expanded by any mode
    ''' that does not collapse it again. For example, "S" on a 24-pixel tab restores the stored
    ''' width and applies the selection colours.
    ''' </summary>
    Public Sub Friend_Index_030_Control()
        Me.Top = dtIndex(dtIndex_Form_030_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_030_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_030_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_030_Entry - 1).Height
        Select Case dtIndex_Form_030_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_030_Entry - 1).Width
                'ボタンの状況を判断inとopenを分離した理由は分かっているはずです。
                Select Case dtIndex(dtIndex_Form_030_Entry - 1).Status
                    ' As in Load, drops are allowed here only for an "N" entry in maintenance
                    ' mode.
                    Case "N", "Z"
                        If dtIndex(dtIndex_Form_030_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' Same rule as at load: option value 1 collapses an unused entry,
                                ' and value 0 keeps it open.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_030_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_030_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_030_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_030_Entry - 1).Mode = "O"
                End Select
            ' Only recolours. The entry's own colours come back on the next Friend_Image_SetUP
            ' call, such as an "R" request or a maintenance click.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                'インデックステキストの再描画
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_030_Entry - 1).Mode = "C"
            ' Opens the record and then goes through the normal click handler, so Menu or Mente
            ' handling is the same as for a real click. In Menu mode that launches the entry and
            ' collapses the tab again.
            Case "E"
                dtIndex(dtIndex_Form_030_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Marks the record "T" and destroys the form, so this instance must not be called
                ' again afterwards.
                dtIndex(dtIndex_Form_030_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            ' These values only get the bounds reset above.
            Case "P", "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the tab face from the record. Option 25 sets the font size, the status picks
    ''' caption and colours, Check and Image_ID pick the icon, and Anchor sets the icon background.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        ' ptColor_No is a 1-based index into dtIndex_Color. ptImage_Number is a 1-based index into
        ' the icon table chosen by Image_ID.
        Dim ptImage_Number, ptColor_No As Integer
        Dim ptButton_Font As Font = Friend_Index_Button.Font
        Dim ptImage_Font As Font = Friend_Index_Image_Button.Font

        ' Option 25 selects 9, 9.5 or 10 point bold. An out-of-range value is written back as 0,
        ' so later calls see a valid setting.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(ptImage_Font.FontFamily, 5.25)
        ' A new Font is assigned on every call, so the previous fonts are always different objects
        ' and are disposed here. Repeated redraws therefore do not keep old font handles.
        If ptButton_Font IsNot Friend_Index_Button.Font Then ptButton_Font.Dispose()
        If ptImage_Font IsNot Friend_Index_Image_Button.Font Then ptImage_Font.Dispose()

        ' Statuses A, D and H build the caption from the button record. N and Z use the shared
        ' unused-entry settings. Any other status leaves text, colours and icon as they were.
        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Status
            Case "A", "D", "H"
                ' Index_Type sets the line count. "S" gives two lines. "M" adds at most one more
                ' line, with Fuka_Line "Y" (Button_04) taking precedence over Comment_Line
                ' (Button_03). "L" and "X" can add both lines: with both flags "Y" the caption is
                ' 01, 02, 04, 03. An unknown type leaves the old text.
                Select Case dtIndex(dtIndex_Form_030_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                           ptButton_Index.Button_04
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_030_Entry - 1).Comment_Line
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                                   ptButton_Index.Button_03
                                End Select
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                           ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                           ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                           ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                           ptButton_Index.Button_03
                        End Select
                End Select
                ' Colours: "A" depends on Color_Mode, while "H" and "D" take the fixed hold or
                ' delete colour pairs.
                Select Case dtIndex(dtIndex_Form_030_Entry - 1).Status
                    Case "A"
                        ' A Color_Mode other than "N" or "S" keeps whatever colours the button
                        ' already had.
                        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Color_Mode
                            Case "N"
                                ' For "N", the ID picks the pair: F and W use the folder colours,
                                ' C, L and U use the shortcut button colours, and everything else
                                ' uses the file colours.
                                Select Case dtIndex(dtIndex_Form_030_Entry - 1).ID
                                    Case "F", "W"
                                        '閉じていない場合防止のための再設定
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "C", "L", "U"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        '閉じていない場合防止のための再設定
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                ' A custom colour number of 0 keeps the current colour. Otherwise
                                ' it is 1-based, so Color_B_No 3 reads the ARGB values from
                                ' dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_030_Entry - 1).Color_B_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_030_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(
                                                              dtIndex_Color(ptColor_No - 1).Color_A_No,
                                                              dtIndex_Color(ptColor_No - 1).Color_R_No,
                                                              dtIndex_Color(ptColor_No - 1).Color_G_No,
                                                              dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_030_Entry - 1).Color_F_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_030_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(
                                                              dtIndex_Color(ptColor_No - 1).Color_A_No,
                                                              dtIndex_Color(ptColor_No - 1).Color_R_No,
                                                              dtIndex_Color(ptColor_No - 1).Color_G_No,
                                                              dtIndex_Color(ptColor_No - 1).Color_B_No)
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
                ' Read here but used only when neither the check image nor the deleted image
                ' applies.
                ptImage_Number = dtIndex(dtIndex_Form_030_Entry - 1).Image_Number
                ' A checked entry shows ImageList image 9 whatever its status. An unchecked
                ' deleted entry shows image 7. Otherwise Image_ID selects the icon table.
                Select Case dtIndex(dtIndex_Form_030_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        '2023.10.28
                        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                ' Image_ID "A", "F", "I" or "P" indexes the matching table with
                                ' Image_Number minus 1. Any other ID clears the icon.
                                Select Case dtIndex(dtIndex_Form_030_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_Number - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_Number - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_Number - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_Number - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' "N" takes text, colours, icon and alignment from dtIndex_Not_Use. "Z" below uses the
            ' same text and icon rules but the delete colours.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_030_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        ' The shared placeholder icon is shown only when its icon mode is "S".
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
                ' Text mode "C" centres the caption. Any other value left-aligns it.
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_030_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
        End Select
        ' Runs for every status. Anchored entries ("A") get a gray icon background and all others
        ' black.
        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' Clears the image button's text so only its background image is visible.
        Friend_Index_Image_Button.Text = ""
    End Sub

    ''' <summary>
    ''' Shared by the form and both buttons. In Menu mode, hovering opens a registered entry to its
    ''' stored width. Unused entries and maintenance mode do nothing.
    ''' </summary>
    Private Sub Friend_Index_030_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_030_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_030_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_030_Entry - 1).Width
                    dtIndex(dtIndex_Form_030_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the mode handler runs, so a repeated click cannot start
        ' the same entry again before this one finishes.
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
    ''' Launches the entry according to status and ID. History is recorded only after a start that
    ''' did not throw, and a failure shows a short message. Afterwards the tab always collapses and
    ''' asks the menu form to close the index.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim MyFileStartInfo As New ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_030_Entry - 1).ID
                    Case "F", "W"
                        ' Folders: option 29 value 0 hands the folder to the companion filer
                        ' program, and any other value opens it in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                '2023.10.31_回転ボタン
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_030_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                MyFileStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                MyFileStartInfo.Arguments = "1 REG"
                                Try
                                    Process.Start(MyFileStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_030_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' The warning is placed level with the tab, just past its
                                    ' right edge.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf _
                                    & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_030_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_030_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf _
                                    & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case "C"
                        Try
                            ' Control Panel entries are started but never written to history.
                            Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf _
                                    & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "L", "U"
                        Try
                            ' L and U entries are started from their path alone.
                            Process.Start(dtIndex(dtIndex_Form_030_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_030_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf _
                            & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_030_Entry - 1).Image_ID
                            Case "P"
                                ' Sets the shared icon entry as a side effect. That icon record's
                                ' Path is the program to run, and the entry path is passed to it
                                ' in quotes so paths with spaces stay one argument.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_030_Entry - 1).Image_Number
                                MyFileStartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                MyFileStartInfo.Arguments = """" & dtIndex(dtIndex_Form_030_Entry - 1).Path & """"
                                Try
                                    Process.Start(MyFileStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_030_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf _
                                    & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_030_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_030_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf _
                                    & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' Deleted and unused entries only show a warning; nothing is started.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf _
                              & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf _
                              & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Runs for every status, including failed starts, so the tab always ends collapsed with
        ' Mode "C".
        Me.Width = 24
        dtIndex(dtIndex_Form_030_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        ' Toggles between "C" and a single space, then redraws so the check image appears or
        ' disappears at once.
        If dtIndex(dtIndex_Form_030_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_030_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_030_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub
    ''' <summary>
    ''' In Menu mode the icon acts as a toggle, using the record's Mode as the current state.
    ''' Maintenance mode ignores it.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_030_Entry - 1).Mode = "C" Then
                    '   展開---------------------------------------------------------
                    Me.Width = dtIndex(dtIndex_Form_030_Entry - 1).Width
                    dtIndex(dtIndex_Form_030_Entry - 1).Mode = "O"
                Else
                    '   縮小---------------------------------------------------------
                    Me.Width = 24
                    dtIndex(dtIndex_Form_030_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select
    End Sub

    ''' <summary>
    ''' Right-click only. In Menu mode it shows the property form for registered entries. In
    ''' maintenance mode it opens the update dialog.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_030_Entry - 1).Status
                        Case "N"
                        Case "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Rejects unused entries. Otherwise it passes the tab position, the record and the button
    ''' record to the modal update form through shared fields.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If dtIndex(dtIndex_Form_030_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_030_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf _
                          & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If
        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width
        ' dtIndex_Update and dtButton_Edit are the exchange area the dialog edits. The record and
        ' caption are replaced only when the dialog returns "N"; any other return leaves this
        ' entry unchanged.
        dtIndex_Update = dtIndex(dtIndex_Form_030_Entry - 1)
        dtButton_Edit = ptButton_Index
        Friend_Mente_Index_Update_Form.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here. The
        ' next use of the default instance creates a fresh form.
        Friend_Mente_Index_Update_Form.Dispose()
        If dtUpdate_Form_Return = "N" Then
            dtIndex(dtIndex_Form_030_Entry - 1) = dtIndex_Update
            ptButton_Index = dtButton_Edit
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        End If
    End Sub

    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' The property form is shown modelessly and reads dtIndex_Property, which must be set
        ' before Show.
        dtIndex_Property = dtIndex(dtIndex_Form_030_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub

    Private Sub Friend_Index_Button_DragEnter(Sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragEnter
        'ドロップされたときの効果を指定する
        'コピーを許可する
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Friend_Index_Button_DragDrop(Sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragDrop
        Dim ptFILE_00_Path As String

        ' Stops any pending tick from an earlier drop before the shared drop buffer is refilled.
        Friend_Drop_Timer_030.Stop()
        Friend_Drop_Timer_030.Enabled = False
        dtDrop_Index_Status = "N"
        ' Existing folders are stored as "P" and existing files as "F". Paths that are neither are
        ' skipped without counting.
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim paths() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())

            For Each ptFILE_00_Path In paths
                'フォルダーの登録時
                If IO.Directory.Exists(ptFILE_00_Path) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFILE_00_Path
                ElseIf IO.File.Exists(ptFILE_00_Path) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFILE_00_Path
                End If
                ' Collecting stops at the second valid path and sets status "O", so at most two
                ' paths land in dtDrop_Path.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' Registration runs in the timer tick 500 ms later, after this drop handler has returned.
        Friend_Drop_Timer_030.Interval = 500
        Friend_Drop_Timer_030.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a new index record from the dropped path and writes it into this tab's entry, or
    ''' warns if nothing usable was dropped.
    ''' </summary>
    Private Sub Friend_Drop_Timer_030_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_030.Tick
        Friend_Drop_Timer_030.Stop()
        Friend_Drop_Timer_030.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first collected path is registered. Dropping
            ' folder A and then file B collects two paths, but only A becomes the entry.
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' dtIndex_Param is the in/out record for the two build calls, and the result is
                ' copied back into dtIndex_Drop.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The whole record is replaced by the built one, and then Anchor is restored: "A" is
            ' kept and any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_030_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_030_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_030_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_030_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_030_Entry - 1).Anchor = "N"
            End Select
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' Reached when the drop held no existing file or folder. The message is placed 36
            ' pixels right of the tab's left edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub

End Class
