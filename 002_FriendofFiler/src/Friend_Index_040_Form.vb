''' <summary>
''' Shows one index entry of the filer as a small window with a text button and an icon button,
''' placed and sized from the dtIndex record chosen by the 1-based global dtIndex_Form_040_Entry.
''' Callers set dtIndex_Form_040_Entry and dtIndex_Form_040_Mode before loading the form or calling
''' Friend_Index_040_Control, which re-reads both and acts on a one-letter mode. Friend_Image_SetUP
''' builds the label, colours and icon from the record's status, type and check fields. A left click
''' on a folder entry hands its path to the main form, while other entries are started as a process,
''' after which the main form is asked to close the index. A right click opens a modal menu whose
''' choice travels through shared dt* globals to the rename and file access forms and back to the
''' main form.
''' </summary>
Public Class Friend_Index_040_Form
    ''' <summary>
    ''' 1-based position of this form's record in dtIndex, so every lookup uses pvIndex_Entry - 1;
    ''' copied from dtIndex_Form_040_Entry on Load and on each Friend_Index_040_Control call.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter request copied from dtIndex_Form_040_Mode; Load acts on C and O,
    ''' Friend_Index_040_Control on O, S, R, P, G, E, T and Q.
    ''' </summary>
    Dim pvIndex_Mode As Char

    Private Sub Friend_Index_040_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_040_Entry
        pvIndex_Mode = dtIndex_Form_040_Mode
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        ' Bounds come from the record, so the window sits where the entry's Top, Left, Width and
        ' Height say.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        Text = "Friend_of_Filer_Index_040(" & dtProgram_Process_ID & ")"
        ' Label and icon are built before the mode is applied, so even the narrowed window has its
        ' buttons set up.
        Call Friend_Image_SetUP()
        ' Mode C narrows the window to 24 pixels and records C on the entry; O keeps the record's
        ' width and records O; any other mode leaves the record's Mode as it was.
        Select Case pvIndex_Mode
            Case "C"
                Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub
    ''' <summary>
    ''' Re-entry point while the form stays open: the two globals are read again, the bounds are
    ''' reset from the record, then the mode picks one action, e.g. E marks the entry open and runs
    ''' the same path as a user's left click.
    ''' </summary>
    Public Sub Friend_Index_040_Control()
        pvIndex_Entry = dtIndex_Form_040_Entry
        pvIndex_Mode = dtIndex_Form_040_Mode
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        Select Case pvIndex_Mode
            Case "O"
                '　fillケース
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                '　選択状態
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                '　再表示
                Call Friend_Image_SetUP()
            Case "P"
                'ディレクトリのステータス再表示要求
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                ' Opens the right-click menu without any mouse event.
                Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                ' The entry is marked open first, then the left-click handler runs
                ' Friend_Index_Button_Click_Proc_Menu.
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Close is followed by Dispose so the window and its controls are released.
                Me.Close()
                Me.Dispose()
            Case "Q"
                ' Q and any unlisted mode do nothing beyond the repositioning above.
                Exit Select
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds fonts, label, colours and icon from the record; text, colours and icon change only
    ''' when Status is A, D or H, and other statuses keep whatever the buttons showed before.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pvImage_Number As Integer
        Dim Select_Font_01 As Font = Friend_Index_Button.Font
        Dim Select_Font_02 As Font = Friend_Index_Image_Button.Font
        ' dtOption_Select_25 picks the bold label size: 0 gives 9pt, 1 gives 9.5pt, 2 gives 10pt;
        ' any other value is written back as 0 and gets 9pt.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(Select_Font_01.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(Select_Font_01.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(Select_Font_01.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(Select_Font_01.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The icon button always gets a regular 7.25pt font in its current family.
        Friend_Index_Image_Button.Font = New Font(Select_Font_02.FontFamily, 7.25)
        ' An old Font is disposed only when it is neither the form's Font nor the one just
        ' assigned, because a control without its own font reports the form's font, which must
        ' stay alive.
        If Select_Font_01 IsNot Me.Font AndAlso Select_Font_01 IsNot Friend_Index_Button.Font Then Select_Font_01.Dispose()
        If Select_Font_02 IsNot Me.Font AndAlso Select_Font_02 IsNot Friend_Index_Image_Button.Font Then Select_Font_02.Dispose()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                'インデクスの表示名称の決定
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                            dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                    dtIndex(pvIndex_Entry - 1).Button_04

                        End Select
                    Case "M"

                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                            dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                    dtIndex(pvIndex_Entry - 1).Button_03
                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                    dtIndex(pvIndex_Entry - 1).Button_04
                        End Select

                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                            dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                    dtIndex(pvIndex_Entry - 1).Button_03
                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                    dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
                ' Status A takes its colours from Color_Mode, H uses the hold colours and D the
                ' delete colours.
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "A"
                        ' Color_Mode N chooses theme colours by ID (F folder, L shortcut, anything
                        ' else file); S uses the record's own colour components; any other
                        ' Color_Mode leaves the colours unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"

                                Select Case dtIndex(pvIndex_Entry - 1).ID
                                    Case "F"
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "L"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else

                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"

                                ' Color.FromArgb throws unless each alpha, red, green and blue
                                ' value is between 0 and 255, so the record's components must stay
                                ' in that range.
                                Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                                Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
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
                ' Image_Number is a 1-based index into whichever icon table Image_ID names below.
                pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                'アイコンのコピー
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_Number - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvImage_Number - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(pvImage_Number - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvImage_Number - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select

                End Select
        End Select
    End Sub
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Friend_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Status A or H with ID F hands the path to the main form and returns early; ID L starts the
    ''' path itself; ID D starts it with the dtParg_Icon program when Image_ID is P, else with
    ''' Explorer. Status D only shows a warning.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' The dtDrop_Index_* globals are the inputs of
                        ' Friend_Main_Public_Sub_DragDrop_Proc_Sub and must all be set before the
                        ' call.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        ' History is recorded only after the main form call returns; the history
                        ' module reads dtHistory_Add_Path.
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Leaving here skips the close request at the end, so a folder click keeps
                        ' the index open.
                        Exit Sub
                    Case "L"
                        Try
                            ' The history update sits after Process.Start inside the Try, so a
                            ' path that fails to start is never added.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' The warning is placed at this form's Top and 100 pixels right of its
                            ' Left, 350 wide; Friend_Short_Msg_Control reads these dtShort_*
                            ' globals.
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Image_Number doubles as the 1-based index into dtParg_Icon,
                                ' whose Path is the program that opens the entry.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The entry path is wrapped in double quotes so a path
                                    ' containing spaces reaches the program as a single argument.
                                    Diagnostics.Process.Start(
                                        dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                        & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' For any other Image_ID the path goes to EXPLORER.EXE as the
                                    ' argument, without added quotes.
                                    Diagnostics.Process.Start(
                                            "EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                        & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry is never started; only a 300-wide warning is shown.
            Case "D"
                dtShort_Mag_Top = Top
                dtShort_Msg_Left = Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                    & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached after launches, failed launches, the deleted warning and unlisted statuses
        ' alike; only the folder case above returns before it.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Check flips between "C" and a single space, is copied to the dtFolder_Data_Dmy record named
    ''' by the entry's 1-based Folder_Entry so both lists agree, and the redraw then shows image 9
    ''' or the normal icon again.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Dim Folder_Entry As Integer = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(Folder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()
    End Sub
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only the right button is handled here; a left click reaches the Click handler instead.
        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    ''' <summary>
    ''' The menu type comes from the ID in dtFolder_Data_Dmy, reached through Folder_Entry, not from
    ''' dtIndex's own ID: P gets the folder menu and F the file menu. The choice is stored in
    ''' dtFile_Call_Reqest and carried out by the second Select.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim cmdline As New ProcessStartInfo
        ' Cleared first, so an F menu closed without a file action, or an ID other than P or F,
        ' matches no case in the action Select and nothing runs.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "P"
                'フォルダーの場合

                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' After the registry read, a positive drCooperation_Entry passes 8 rather than 7
                ' as the menu entry count, which covers the paste item at index 7.
                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
                    dtLeft_Form_Req_Menu_Entry = 7
                End If
                dtLeft_Form_Title = "インデックス右クリックメニュー"
                ' Menu index n comes back as dtLeft_Form_Select n+1: choosing dtLeft_Form_Menu(1)
                ' returns 2 (New Filer) and dtLeft_Form_Menu(7) returns 8 (Paste).
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・新たなファィラーで開く　"
                dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く　"
                dtLeft_Form_Menu(3) = "・フォルダの削除　"
                dtLeft_Form_Menu(4) = "・フォルダのコピー　"
                dtLeft_Form_Menu(5) = "・フォルダのリネーム　"
                dtLeft_Form_Menu(6) = "・フォルダの切り取り　"
                dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け　"
                dtLeft_Form_Req_Top = Top
                dtLeft_Form_Req_Left = Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                ' Defaults to "Skip" so any unlisted selection does nothing; "Skip" matches no
                ' case in the action Select below.
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case 0, 1
                        dtFile_Call_Reqest = "Skip"
                    Case 2
                        dtFile_Call_Reqest = "New Filer"
                    Case 3
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select
            Case "F"
                'ファイルの場合
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Top
                dtLeft_Form_Req_Left = Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                Select Case dtLeft_Form_Select
                    Case 2
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                End Select
        End Select
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                'フォルダのレジストリーデフォルト設定の更新
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                cmdline.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                cmdline.Arguments = "2 REG"
                Try
                    Process.Start(cmdline)
                Catch ex As Exception
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                        & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                    ' Returning on failure skips everything after the action Select.
                    Exit Sub
                End Try
            Case "Goto Filer"
                Try
                    ' Explorer gets the dtIndex path, while New Filer used the Path of the
                    ' dtFolder_Data_Dmy record.
                    Diagnostics.Process.Start(
                            "EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                        & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                    Exit Sub
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                ' ReName places the rename form over the entry through dtFile_ReName_Index_*; an
                ' empty dtFile_ReName_File_Name afterwards means no new name, so the request
                ' becomes SKIP and returns before any file access. Paste targets the folder
                ' record's Path.
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case "Paste"
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                ' Friend_File_Access_Form carries out the request modally and reports through
                ' dtFile_IO_Status; only "N" produces the completion message built from
                ' dtFile_Call_Reqest_Msg.
                Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf _
                        & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy and Cut stop here; Delete, ReName and Paste pass dtFolder_Call_Path to the
                ' main form through the same drop globals a folder click uses.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
        End Select
    End Sub
End Class
