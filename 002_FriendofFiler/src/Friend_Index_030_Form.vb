''' <summary>
''' Shows one entry of the shared dtIndex array as a small form with a text button and an image
''' button, and acts on that entry when the user clicks them. The entry number and mode come from
''' the globals dtIndex_Form_030_Entry and dtIndex_Form_030_Mode, read on Load and again on every
''' Friend_Index_030_Control call, so a caller must set both globals before loading the form or
''' calling that method. Friend_Image_SetUP builds the button font, text, colours and icon from the
''' entry's fields. A left click opens the entry's target. The image button toggles a check mark
''' that is copied into dtFolder_Data_Dmy. A right click on the text button turns a menu choice into
''' a file request that Friend_File_Access_Form carries out.
''' </summary>
Public Class Friend_Index_030_Form
    ''' <summary>
    ''' One-based position in dtIndex, so every access reads dtIndex(pvIndex_Entry - 1); entry 3
    ''' reads dtIndex(2), and the value must be at least 1.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Single-letter command; Load acts only on "C" and "O", while Friend_Index_030_Control also
    ''' handles "S", "R", "P", "G", "E", "T" and "Q".
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' Takes entry and mode from the globals, applies the form colours, copies the entry's stored
    ''' bounds, then builds the buttons before the mode is applied.
    ''' </summary>
    Private Sub Friend_Index_030_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        pvIndex_Entry = dtIndex_Form_030_Entry
        pvIndex_Mode = dtIndex_Form_030_Mode

        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        ' The form's position and size come from the entry record, so whatever filled dtIndex
        ' decides where this form appears.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        ' The title carries the running process ID, so windows from separate instances of the
        ' program get different titles.
        Text = "Friend_of_Filer_Index_030(" & dtProgram_Process_ID & ")"

        Call Friend_Image_SetUP()

        ' The mode is applied after the bounds, so "C" overrides the stored width with 24 pixels;
        ' other letters leave the entry's Mode unchanged.
        Select Case pvIndex_Mode
            Case "C"
                Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub

    ''' <summary>
    ''' Re-entry point used after Load: the caller sets the two globals, then calls this to
    ''' reposition the form and run one mode command.
    ''' </summary>
    Sub Friend_Index_030_Control()

        pvIndex_Entry = dtIndex_Form_030_Entry
        pvIndex_Mode = dtIndex_Form_030_Mode

        ' The bounds are reset from the entry before the mode switch, so every mode (including "Q"
        ' and unknown letters) moves the form, and a form narrowed by "C" returns to its stored
        ' width.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O"
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' These highlight colours stay until Friend_Image_SetUP runs again (for example
                ' through "R" or an image click) and restores the status colours.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "P"
                ' PerformClick raises the image button's Click event, so "P" toggles the entry's
                ' check mark exactly as a user click would.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' Mode is recorded as "O" before the simulated click, so the click handler runs
                ' with the entry already marked as open.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Close is followed by Dispose, so the form's resources are released and it cannot
                ' be shown again.
                Me.Close()
                MyBase.Dispose()
            Case "Q"
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the appearance of both buttons in order: fonts, text, colours, then the icon. Fonts
    ''' are set for every entry, but the remaining steps run only for statuses "A", "D" and "H"; any
    ''' other status leaves the previous text, colours and icon in place.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim pvButton_Font As Font
        Dim pvImage_Font As Font
        Dim pvIndex_Image_Number As Integer

        pvButton_Font = Friend_Index_Button.Font
        pvImage_Font = Friend_Index_Image_Button.Font

        ' Option value 0, 1 or 2 picks a bold 9, 9.5 or 10 point font; any other value is written
        ' back to the shared option as 0 and gets 9 point.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.5!, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 10.0!, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)
        End Select

        ' The image button always gets 7.25 point in its existing font family, whatever the option
        ' value.
        Friend_Index_Image_Button.Font = New Font(pvImage_Font.FontFamily, 7.25!)
        ' A replaced font is disposed only if it is neither the form's own font nor still assigned
        ' to the button, because a button that inherits the form's font reports that same object
        ' and disposing it would affect the form.
        If pvButton_Font IsNot Me.Font AndAlso pvButton_Font IsNot Friend_Index_Button.Font Then pvButton_Font.Dispose()
        If pvImage_Font IsNot Me.Font AndAlso pvImage_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()
        ' Text is joined with CRLF. Type "F" shows only Button_01. Types "S", "M" and "L" add
        ' Button_02, then Button_04 when Fuka_Line is "Y", and "M" and "L" first add Button_03
        ' when Comment_Line is "Y". For example, an "M" entry with both flags "Y" shows four
        ' lines. An unknown Index_Type leaves the text unchanged but still gets colours and an
        ' icon.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                       vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                        End Select
                    Case "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                           vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                            Case Else
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                           vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                           vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                            Case Else
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                           vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                        End Select
                End Select
            Case Else
                Exit Sub
        End Select

        ' Status "A" with Color_Mode "N" picks the folder, shcat or file colour pair by ID.
        ' Color_Mode "S" builds both colours from the entry's stored ARGB parts, where
        ' Color.FromArgb throws if any part is outside 0 to 255. Any other Color_Mode leaves the
        ' colours unchanged.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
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
        ' One-based number into whichever icon array Image_ID selects below.
        pvIndex_Image_Number = dtIndex(pvIndex_Entry - 1).Image_Number

        ' The check mark wins over everything else: a checked entry shows image 9 from the main
        ' form's image list and skips the status and Image_ID icons.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.
                                       Friend_Control_ImageList.Images(9)
                Exit Sub
            Case Else
        End Select

        ' A deleted entry that is not checked shows image 7 instead of its own icon.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "D"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.
                                       Friend_Control_ImageList.Images(7)
                Exit Sub
            Case Else
        End Select

        ' Image_ID chooses one of four shared icon arrays; any other value clears the icon.
        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

            Case "A"

                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvIndex_Image_Number - 1).Image

            Case "F"

                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvIndex_Image_Number - 1).Image

            Case "I"

                Friend_Index_Image_Button.BackgroundImage = dtImage(pvIndex_Image_Number - 1).Image

            Case "P"

                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvIndex_Image_Number - 1).Image

            Case Else

                Friend_Index_Image_Button.BackgroundImage = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' All click behaviour lives in Friend_Index_Button_Click_Proc_Menu, so the same code runs for
    ''' a real click and for PerformClick from mode "E".
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Opens the entry according to Status and ID. For "A" or "H" entries, "F" hands the path to
    ''' the main form, "L" starts the path through the shell, and "D" opens it with a registered
    ''' program or Explorer. A successful launch is written to history, and a failure shows a short
    ''' message. Deleted entries only show a message.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"

                        ' Drag-drop parameters are set in the globals before the main form's
                        ' routine is called, because that routine reads them instead of taking
                        ' arguments.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Folders return here, so unlike every other path they do not send the
                        ' index close request at the end of this method.
                        Exit Sub

                    Case "L"

                        Try

                            ' History is recorded only when Start returns without an exception,
                            ' because the update follows the call inside the same Try.
                            Call System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()

                        Catch ex As Exception

                            ' The message form is placed at this form's top edge and 100 pixels to
                            ' the right of its left edge.
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                    "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try

                    Case "D"

                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' The global is set to the entry's one-based Image_Number, which
                                ' then selects the program path from dtParg_Icon.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try

                                    ' The entry path is wrapped in quotes so that a path
                                    ' containing spaces reaches the program as one argument.
                                    Call System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path,
                                                                   ControlChars.Quote & dtIndex(pvIndex_Entry - 1).Path & ControlChars.Quote)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception

                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Any Image_ID other than "P" opens the path by passing it to
                                    ' Explorer.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                               "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select

            Case "D"

                dtShort_Mag_Top = Top
                dtShort_Msg_Left = Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' Every path that does not return early asks the main form to close the index, including
        ' failed launches, deleted entries and unknown IDs.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Any Check value other than "C" becomes "C", and "C" becomes a space. The result is copied to
    ''' the matching dtFolder_Data_Dmy row (Folder_Entry is one-based) so both tables agree, then
    ''' the buttons are redrawn so the check icon appears or disappears.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                dtIndex(pvIndex_Entry - 1).Check = " "
            Case Else
                dtIndex(pvIndex_Entry - 1).Check = "C"
        End Select

        dtFolder_Data_Dmy(dtIndex(pvIndex_Entry - 1).Folder_Entry - 1).Check =
                           dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' Only the right button is handled here; a left click reaches the Click handler instead.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub
        End If
    End Sub

    ''' <summary>
    ''' A right press opens the file menu, while left clicks are left to the Click event.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If

    End Sub

    ''' <summary>
    ''' Builds a right-click menu for the entry's dtFolder_Data_Dmy row and shows it as a modal
    ''' dialog. It then turns the returned dtLeft_Form_Select into a request string in
    ''' dtFile_Call_Reqest and runs the request. Menu labels and results pass only through globals.
    ''' In both menus the select value is one more than the index of the matching label: for
    ''' example, dtLeft_Form_Menu(1) pairs with select 2.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim processInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo()

        '**************************************************************************************************************
        '* ファイル・フォルダーアクセスのリクエストをセットアップ
        '**************************************************************************************************************
        dtFile_Call_Reqest = ""
        ' Folder_Entry links the index entry to its one-based row in dtFolder_Data_Dmy; the ID,
        ' file name and paths used below come from that row.
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry

        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        '**************************************************************************************************************
        '* 左クリックメニュー制御テーブルパラメータセットアップ
        '**************************************************************************************************************
        Select Case dtFile_Call_Index_ID
            Case "P"

                ' The cooperation registry read sets drCooperation_Entry, and a value above zero
                ' raises the menu entry count from 7 to 8.
                Call Friend_Module_Registry_Sub_Cooperation_Input()

                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
                    dtLeft_Form_Req_Menu_Entry = 7
                End If

                dtLeft_Form_Title = "インデックス右クリックメニュー"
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

                ' "Skip" is the default, so selects 0 and 1 or any unmatched value end with no
                ' action; it matches none of the request cases below.
                dtFile_Call_Reqest = "Skip"

                Select Case dtLeft_Form_Select

                    Case 0
                    Case 1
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

            ' A menu count of 5 offers four file operations plus a close item; selects 0 and 1
            ' leave the request empty, so nothing runs. An ID other than "P" or "F" also leaves it
            ' empty.
            Case "F"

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
                    Case 0
                    Case 1
                End Select

        End Select

        '**************************************************************************************************************
        '* ファイル・フォルダー・クライアントアクセス
        '**************************************************************************************************************
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved to the registry before the new process starts, then the
                ' program is launched again from its home directory with the arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                processInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                processInfo.Arguments = "2 REG"

                Try

                    Call System.Diagnostics.Process.Start(processInfo)

                Catch ex As Exception

                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

            Case "Goto Filer"
                Try
                    ' This request uses the index entry's own Path, not the dtFolder_Data_Dmy path
                    ' used by "New Filer".
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                Catch ex As Exception
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

            Case "Delete", "Copy", "ReName", "Cut", "Paste"

                Select Case dtFile_Call_Reqest
                    Case "ReName"

                        ' The rename dialog receives the index entry's stored bounds through
                        ' globals; an empty file name after it closes means the user cancelled, so
                        ' the method returns before any file access.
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

                        ' Paste targets the folder row's path as the destination directory.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                    Case Else

                End Select

                ' The file access dialog carries out dtFile_Call_Reqest and reports its result in
                ' dtFile_IO_Status; only "N" shows the completion message, which includes the
                ' operation label.
                Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf &
                                  "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If

                ' Delete, ReName and Paste re-run the main form's drag-drop routine on
                ' dtFolder_Call_Path whatever dtFile_IO_Status holds; Copy and Cut skip it.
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
