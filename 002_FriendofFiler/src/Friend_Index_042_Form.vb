''' <summary>
''' Shows one index entry from the shared dtIndex table as a small window with a text button and an
''' icon button, then acts on clicks against that entry. Other code chooses the entry and mode
''' through dtIndex_Form_042_Entry and dtIndex_Form_042_Mode, then either loads the form or calls
''' Friend_Index_042_Control. Both read those globals into the private fields, copy the entry's
''' Top/Left/Width/Height onto the form, and dispatch on the mode letter. Friend_Image_SetUP
''' rebuilds the fonts, text, colours and icon from the entry, and is re-run after any change to it.
''' Clicks launch or browse the entry's path, show a file menu, or toggle the entry's check mark.
''' </summary>
Public Class Friend_Index_042_Form
    ''' <summary>
    ''' 1-based position of this form's entry in dtIndex; every lookup subtracts 1, so 0 would fail
    ''' on the first access.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_042_Mode, dispatched on by Load and by
    ''' Friend_Index_042_Control.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' Set once Friend_Image_SetUP has assigned its own fonts, so later calls know the fonts being
    ''' replaced are theirs to dispose.
    ''' </summary>
    Private pvFont_Created As Boolean

    Private Sub Friend_Index_042_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The caller must set both globals before showing the form, because Load reads them
        ' straight away.
        pvIndex_Entry = dtIndex_Form_042_Entry
        pvIndex_Mode = dtIndex_Form_042_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' The form takes its bounds from the entry, so moving or resizing the index is done by
        ' editing dtIndex and calling Friend_Index_042_Control.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Friend_of_Filer_Index_042" & "(" & dtProgram_Process_ID & ")"

        ' Text, colours and icon are filled in before the mode is applied, so a collapsed form
        ' still shows the entry's icon.
        Call Friend_Image_SetUP()

        ' "C" shrinks the form to a 24-pixel strip, "O" keeps the full stored width; each records
        ' the state in the entry's Mode so later code knows how it is shown.
        Select Case pvIndex_Mode
            Case Is = "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case Is = "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select


    End Sub
    ''' <summary>
    ''' Public entry point for other forms; the caller sets dtIndex_Form_042_Entry and
    ''' dtIndex_Form_042_Mode first, then calls this to apply one command letter to the open form.
    ''' </summary>
    Public Sub Friend_Index_042_Control()

        ' Both fields are refreshed on every call, so one form instance can be pointed at another
        ' entry.
        pvIndex_Entry = dtIndex_Form_042_Entry
        pvIndex_Mode = dtIndex_Form_042_Mode

        ' Bounds are reapplied from dtIndex before any mode, so every command also picks up
        ' position changes.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case Is = "O"
                ' "O" reopens a collapsed form at the stored width and marks the entry open.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case Is = "S"
                ' "S" only recolours the text button with the selection colours;
                ' Friend_Image_SetUP, run by "R", puts the entry's own colours back.
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case Is = "R"
                ' "R" redraws text, colours and icon after the entry's data has changed.
                Call Friend_Image_SetUP()
            Case Is = "P"
                ' "P" acts like a click on the icon button, toggling the entry's check mark.
                Call Friend_Index_Image_Button.PerformClick()
            Case Is = "G"
                ' "G" opens the same right-click file menu as a right press on the text button.
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case Is = "E"
                ' "E" marks the entry open and then runs the text-button click, launching or
                ' browsing the entry.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()
            Case Is = "T"
                ' "T" jumps to the close-and-dispose block; every other letter leaves at Exit Sub
                ' with the form still open.
                GoTo Next_10
            Case Is = "Q"
                ' "Q" jumps past the close block, so it returns without changing anything.
                GoTo Next_20
            Case Else
        End Select
        Exit Sub

Next_10:
        ' After closing and disposing, control drops through the Next_20 label and the method
        ' ends.
        Me.Close()
        MyBase.Dispose()
Next_20:

    End Sub

    ''' <summary>
    ''' Rebuilds the text button's font and text, both buttons' colours and the icon from the
    ''' current dtIndex entry; Load, the "R" and "P" commands and the icon click all call it.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim pvIMG_Button_Font As Font
        Dim pvFolder_Button_Font As Font
        Dim pvFile_Button_Font As Font
        Dim pvX_Button_Font As Font

        ' The current fonts are kept so they can be disposed once replaced.
        pvFolder_Button_Font = Friend_Index_Button.Font
        pvIMG_Button_Font = Friend_Index_Image_Button.Font

        '*****************************************
        ' ////////////// インデックス文字列処理 ///////////////
        '*****************************************
Next_10:
        ' Option 25 picks the bold text size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt; any
        ' other value is reset to 0 and gets 9 pt, keeping later calls consistent.
        Select Case dtOption_Select_25
            Case Is = 0
                pvFile_Button_Font = New Font(pvFolder_Button_Font.FontFamily, 9, FontStyle.Bold)
            Case Is = 1
                pvFile_Button_Font = New Font(pvFolder_Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case Is = 2
                pvFile_Button_Font = New Font(pvFolder_Button_Font.FontFamily, 10.0, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                pvFile_Button_Font = New Font(pvFolder_Button_Font.FontFamily, 9, FontStyle.Bold)
        End Select

        Friend_Index_Button.Font = pvFile_Button_Font
        ' The icon button always gets a regular 7.25 pt font in its current family.
        pvX_Button_Font = New Font(pvIMG_Button_Font.FontFamily, 7.25)
        Friend_Index_Image_Button.Font = pvX_Button_Font
        ' From the second call on, the fonts being replaced were created here, so they are released.
        If pvFont_Created Then
            If pvFolder_Button_Font IsNot Friend_Index_Button.Font Then pvFolder_Button_Font.Dispose()
            If pvIMG_Button_Font IsNot Friend_Index_Image_Button.Font Then pvIMG_Button_Font.Dispose()
        End If
        pvFont_Created = True

        ' Only statuses A, D and H get text, colours and icon; any other status jumps to Next_20
        ' and leaves the buttons as they were, fonts aside.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A", "D", "H"
                '***********************************
                ' 前加工は メインフォームのサブルーチンで行っているため ここでは行えない
                '***********************************

                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    ' Folder type shows just the first line.
                    Case Is = "F" 'フォルダタイプ
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    ' Two lines, plus Button_04 as a third when Fuka_Line is "Y".
                    Case Is = "S" '複数行タイプ
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    ' Two lines, then Button_03 if Comment_Line is "Y", then Button_04 if
                    ' Fuka_Line is "Y"; with both "Y" the button shows four lines, and Button_04
                    ' is the third line when only Fuka_Line is "Y".
                    Case Is = "M" '多行タイプ
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    ' Same line building as the "M" type.
                    Case Is = "L" 'ラインタイプ
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
            Case Else
                GoTo Next_20
        End Select
        '*****************************************
        ' 色決定
        '*****************************************
        Select Case dtIndex(pvIndex_Entry - 1).Status
            ' Active entries: Color_Mode "N" picks colours by ID (folder, shortcut, or file for
            ' anything else); "S" uses the entry's own stored ARGB values; any other Color_Mode
            ' leaves the colours unchanged.
            Case Is = "A"
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case Is = "N" 'Normal
                        Select Case dtIndex(pvIndex_Entry - 1).ID
                            Case Is = "F"
                                Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back '22.11.15
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font '22.11.15
                            Case Is = "L"
                                Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else
                                Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select
                    Case Is = "S"
                        ' Color.FromArgb takes alpha, red, green, blue in that order; each stored
                        ' value must lie between 0 and 255 or the call throws.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select

            ' Held and deleted entries use their fixed option colours whatever their Color_Mode.
            Case Is = "H"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back '22.11.15
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font '22.11.15

            Case Is = "D"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back '22.11.15
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font '22.11.15
            Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back '22.11.15
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font '22.11.15
        End Select

        '*****************************************
        ' アイコン処理(小)
        '*****************************************
        Dim pvImage_Number As Integer

        ' Image_Number is 1-based, like the entry index, and selects a row in whichever icon table
        ' Image_ID names.
        pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number

        ' Precedence: a checked entry shows image 9 of the main form's control list, a deleted one
        ' shows image 7, and only then does Image_ID choose the icon; an unknown Image_ID clears
        ' the icon.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case Is = "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case Is = "D" : Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case Is = "A" : Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_Number - 1).Image
                            Case Is = "F" : Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvImage_Number - 1).Image
                            Case Is = "I" : Friend_Index_Image_Button.BackgroundImage = dtImage(pvImage_Number - 1).Image
                            Case Is = "P" : Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvImage_Number - 1).Image
                            Case Else : Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select

        End Select
Next_20:

    End Sub

    ''' <summary>
    ''' Left click on the text button; the work is kept in a separate routine.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Acts on the entry by status and ID, then asks the main form to close the index, except on
    ''' the folder path, which returns early.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A", "H"
                ' ID "F" browses the folder inside the main filer, "L" launches a shortcut, and
                ' "D" opens a file with a registered program or Explorer.
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case Is = "F" 'フォルダタイプ
                        ' The main form's drag-drop routine is reused for navigation, so the
                        ' dtDrop_ globals must be set before the call; status "N", mode "P" and
                        ' entry 1 request a plain move to Path.
                        dtDrop_Index_Status = "N" 'D&D用変数の設定(perform classを使用不可)
                        dtDrop_Index_Mode = "P" 'D&D用変数の設定
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path 'D&D用変数の設定
                        dtDrop_Index_Entry = 1 'D&D用変数の設定
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        '---履歴データへの追加 22.10.03
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        ' The path is added to history only after the navigation call returns.
                        Call Friend_Module_History_Data_Update()
                        ' Leaving here skips the close request at the end, so the index stays open
                        ' after browsing a folder.
                        Exit Sub
                    Case Is = "L" 'ショートカット         
                        Try
                            ' Process.Start opens the path with its associated handler; any
                            ' failure is reported in the short message form and not added to
                            ' history.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            '---履歴データへの追加 22.10.03
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()

                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top()
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                        "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case Is = "D" 'ファイルタイプ
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case Is = "P"
                                ' The file is opened with the program recorded in dtParg_Icon; the
                                ' entry's Image_Number, 1-based, picks that program's row.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try 'Wordデータの場合の処理    
                                    ' The file path is wrapped in double quotes so paths with
                                    ' spaces reach the program as one argument.
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, Chr(34) & dtIndex(pvIndex_Entry - 1).Path & Chr(34))
                                    '---履歴データへの追加 22.10.03
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top()
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                                "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else 'Wordデータ以外
                                Try
                                    ' Other file entries are handed to Explorer as a quoted path,
                                    ' which opens them with their associated program.
                                    Process.Start("EXPLORER.EXE", Chr(34) & dtIndex(pvIndex_Entry - 1).Path & Chr(34))
                                    '---履歴データへの追加 22.10.03
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top()
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                                "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry is not launched; the user is only told it was deleted, and the close
            ' request below still runs.
            Case Is = "D" '削除処理
                dtShort_Mag_Top = Me.Top()
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                            "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached after every case except the folder case, which already exited.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    ''' <summary>
    ''' Toggles the entry's check mark between "C" and a single space, then redraws the icon.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim pvFolder_Entry As Integer

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then                 '22.11.04
            dtIndex(pvIndex_Entry - 1).Check = " "                     '22.11.04
        Else                                                           '22.11.04
            dtIndex(pvIndex_Entry - 1).Check = "C"                     '22.11.04
        End If                                                         '22.11.04
        pvFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry       '22.11.04
        ' The check is mirrored into the matching dtFolder_Data_Dmy row through the entry's
        ' 1-based Folder_Entry, keeping the two tables in step.
        dtFolder_Data_Dmy(pvFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check '22.11.04
        Call Friend_Image_SetUP()
    End Sub
    ''' <summary>
    ''' A right press on the icon is passed to the main form's handler, not to this form's file
    ''' menu.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If

    End Sub

    ''' <summary>
    ''' Only a right press opens the file menu; left clicks go through the Click handler.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub


    '********************* 右押し、フォルダーボタンクリック処理 ********************
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        ' Used only by the "New Filer" request, which starts another copy of the program.
        Dim pvStart_Info As New ProcessStartInfo()

        ' The request starts empty, so closing the menu without a choice falls through Next_10
        ' doing nothing.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The menu depends on the linked dtFolder_Data_Dmy row: ID "P" gets the folder menu, "F"
        ' the file menu, and any other ID no menu at all.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            Case Is = "P" ' フォルダの処理
                ' Reads the cooperation setting from the registry; a positive drCooperation_Entry
                ' makes the menu show eight items, including paste, otherwise seven.
                Call Friend_Module_Registry_Sub_Cooperation_Input()

                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
                    dtLeft_Form_Req_Menu_Entry = 7
                End If

                dtLeft_Form_Title = "インデックス右クリックメニュー"
                ' Each item ends in a full-width space (ChrW 12288), matching how the menu form's
                ' entries are padded.
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる" & ChrW(12288)
                dtLeft_Form_Menu(1) = "・新たなファィラーで開く" & ChrW(12288)
                dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く" & ChrW(12288)
                dtLeft_Form_Menu(3) = "・フォルダの削除" & ChrW(12288)
                dtLeft_Form_Menu(4) = "・フォルダのコピー" & ChrW(12288)
                dtLeft_Form_Menu(5) = "・フォルダのリネーム" & ChrW(12288)
                dtLeft_Form_Menu(6) = "・フォルダの切り取り" & ChrW(12288)
                dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け" & ChrW(12288)
                ' The menu opens level with this form and 250 pixels to its right.
                dtLeft_Form_Req_Top = Me.Top()
                dtLeft_Form_Req_Left = Me.Left + 250
                Call Friend_Left_Menu_Form.ShowDialog()
                ' Set after the modal menu closes, so selections 0 and 1 leave "Skip" and nothing
                ' below matches it.
                dtFile_Call_Reqest = "Skip"

                ' Each choice from 2 to 8 maps to one request string, with a bracketed message
                ' used in the completion notice.
                Select Case dtLeft_Form_Select
                    Case Is = 0 : GoTo Next_10
                    Case Is = 1 : GoTo Next_10
                    Case Is = 2 : dtFile_Call_Reqest = "New Filer" : GoTo Next_10
                    Case Is = 3 : dtFile_Call_Reqest = "Goto Filer" : GoTo Next_10
                    Case Is = 4 : dtFile_Call_Reqest = "Delete" : dtFile_Call_Reqest_Msg = "(" & "ファイルの削除" & ")" : GoTo Next_10
                    Case Is = 5 : dtFile_Call_Reqest = "Copy" : dtFile_Call_Reqest_Msg = "(" & "ファイルのコピー" & ")" : GoTo Next_10
                    Case Is = 6 : dtFile_Call_Reqest = "ReName" : dtFile_Call_Reqest_Msg = "(" & "ファイルのリネーム" & ")" : GoTo Next_10
                    Case Is = 7 : dtFile_Call_Reqest = "Cut" : dtFile_Call_Reqest_Msg = "(" & "ファイルの切り取り" & ")" : GoTo Next_10
                    Case Is = 8 : dtFile_Call_Reqest = "Paste" : dtFile_Call_Reqest_Msg = "(" & "ファイルの貼り付け" & ")" : GoTo Next_10

                End Select
            Case Is = "F" ' ファイルの処理
                ' Files get a five-item menu and no "Skip" marker; selections 0 and 1 keep the
                ' empty request.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる" & ChrW(12288) '22.11.09
                dtLeft_Form_Menu(1) = "・ファイルの削除" & ChrW(12288) '22.11.09
                dtLeft_Form_Menu(2) = "・ファイルのコピー" & ChrW(12288) '22.11.09
                dtLeft_Form_Menu(3) = "・ファイルのリネーム" & ChrW(12288) '22.11.09
                dtLeft_Form_Menu(4) = "・ファイルの切り取り" & ChrW(12288) '22.11.09
                dtLeft_Form_Req_Top = Me.Top()
                dtLeft_Form_Req_Left = Me.Left + 250
                Call Friend_Left_Menu_Form.ShowDialog()
                ' Here selection 2 means delete, one step lower than in the folder menu, because
                ' the file menu has no open items.
                Select Case dtLeft_Form_Select
                    Case Is = 0 : GoTo Next_10
                    Case Is = 1 : GoTo Next_10
                    Case Is = 2 : dtFile_Call_Reqest = "Delete" : dtFile_Call_Reqest_Msg = "(" & "ファイルの削除" & ")" '22.11.10
                    Case Is = 3 : dtFile_Call_Reqest = "Copy" : dtFile_Call_Reqest_Msg = "(" & "ファイルのコピー" & ")" '22.11.10
                    Case Is = 4 : dtFile_Call_Reqest = "ReName" : dtFile_Call_Reqest_Msg = "(" & "ファイルのリネーム" & ")" '22.11.10
                    Case Is = 5 : dtFile_Call_Reqest = "Cut" : dtFile_Call_Reqest_Msg = "(" & "ファイルの切り取り" & ")" '22.11.10
                End Select
        End Select


Next_10:
        ' Carries out the request chosen from either menu; an empty or "Skip" request matches
        ' nothing.
        Select Case dtFile_Call_Reqest
            Case Is = "New Filer"
                ' The folder is saved as the start folder in the registry before launch, and the
                ' arguments "2 REG" go to the new copy of the program.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                pvStart_Info.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pvStart_Info.Arguments = "2" & " " & "REG"
                '-----------------------------------------------
                '   イニシャル引数の追加  2022/5/20
                '-----------------------------------------------
                Try
                    Process.Start(pvStart_Info)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top()
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case Is = "Goto Filer"
                Try
                    ' Explorer opens the entry's path, quoted so spaces survive.
                    Process.Start("EXPLORER.EXE", Chr(34) & dtIndex(pvIndex_Entry - 1).Path & Chr(34))
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top()
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case Is = "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    ' Rename first asks for the new name in a dialog placed over the index; an
                    ' empty name cancels and exits before any file work.
                    Case Is = "ReName"
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Call Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case Is = "Paste"
                        ' Paste targets the linked folder's path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                    Case Else
                End Select
                ' The file access dialog reads the dtFile_Call_ globals set above and performs the
                ' operation.
                Call Friend_File_Access_Form.ShowDialog()

                ' Status "N" after the dialog is taken as success and reported; other values give
                ' no notice here.
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top()
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & _
                                    "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy, Cut and the rename cancel leave the view unchanged; Delete, ReName and
                ' Paste refresh the main filer at dtFolder_Call_Path through the drag-drop
                ' routine.
                Select Case dtFile_Call_Reqest
                    Case Is = "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N" 'D&D用変数の設定(perform classを使用不可)
                        dtDrop_Index_Mode = "P" 'D&D用変数の設定
                        dtDrop_Index_Path = dtFolder_Call_Path 'D&D用変数の設定
                        dtDrop_Index_Entry = 1 'D&D用変数の設定
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select

        End Select
Next_20:
        '*****************************
    End Sub

End Class
