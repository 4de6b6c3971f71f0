''' <summary>
''' Shows one entry of the shared dtIndex table as a small window made of a text button and an image
''' button, and runs that entry's actions. The entry number and command letter arrive through the
''' globals dtIndex_Form_005_Entry and dtIndex_Form_005_Mode, so callers must set both before the
''' form loads or before they call Friend_Index_005_Control. Friend_Image_SetUP turns the entry's
''' fields into text, colours, fonts and an image, and is rerun after anything that changes them. A
''' left click opens the entry's target, and a right click builds a context menu whose choice goes
''' to modal dialogs and back to the main filer form through more shared globals.
''' </summary>
Public Class Friend_Index_005_Form
    ''' <summary>
    ''' 1-based entry number into dtIndex, so every access subtracts one; entry 5 reads dtIndex(4).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Command letter copied from dtIndex_Form_005_Mode; Load handles "C" and "O", and
    ''' Friend_Index_005_Control handles the wider set.
    ''' </summary>
    Private pvIndex_Mode As Char

    Private Sub Friend_Index_005_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both globals are copied first because every later line indexes dtIndex through
        ' pvIndex_Entry.
        pvIndex_Entry = dtIndex_Form_005_Entry
        pvIndex_Mode = dtIndex_Form_005_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' The window takes the position and size stored in the entry, so geometry is owned by the
        ' dtIndex record and not by the form.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The process ID in the caption tells apart index windows from separate running copies of
        ' the program.
        Me.Text = "Friend_of_Filer_Index_005(" & dtProgram_Process_ID & ")"
        ' The button text, colours and image are built before the mode check, so a collapsed
        ' window still shows the entry's look.
        Friend_Image_SetUP()
        Select Case pvIndex_Mode
            Case "C"
                ' Mode "C" narrows the window to a 24-pixel strip while Height keeps the stored
                ' value, and the mode is written back so the entry records the collapsed state.
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub
    ''' <summary>
    ''' Command dispatcher called from outside: the caller sets the entry and mode globals, then
    ''' calls this to move, restyle, refresh, click, open the menu or close the window.
    ''' </summary>
    Public Sub Friend_Index_005_Control()
        pvIndex_Entry = dtIndex_Form_005_Entry
        pvIndex_Mode = dtIndex_Form_005_Mode
        ' Geometry is reapplied from the entry before every command, including "T", so a collapsed
        ' window regains its stored width here.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Select Case pvIndex_Mode
            ' "O" reopens the window at full stored width, records the open state and returns
            ' without touching colours.
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Exit Sub
            Case "S"
                ' "S" marks the entry as selected by replacing the button colours; a later "R"
                ' restores the status-based colours through Friend_Image_SetUP.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "P"
                ' "P" raises the image button's click, which toggles the entry's check mark;
                ' PerformClick only raises Click when the button can be selected.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                ' "G" opens the same context menu a right click on the text button opens.
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' "E" marks the entry open before it runs the text button's click action.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' "T" closes and disposes this form, so the caller must not use this instance
                ' afterwards.
                Me.Close()
                Me.Dispose()
            ' "Q" is accepted and does nothing beyond the geometry reset above.
            Case "Q"

        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds fonts, then, for status "A", "D" or "H" only, the button text, colours and image
    ''' from the entry; any other status leaves the text, colours and image as they were.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pvButton_Font As Font = Friend_Index_Button.Font
        Dim pvImage_Font As Font = Friend_Index_Image_Button.Font

        ' Font size comes from the dtOption_Select_25 setting: 0 gives 9 pt, 1 gives 9.5 pt and 2
        ' gives 10 pt, all bold.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' An out-of-range setting is reset to 0 in the shared option, so the 9 pt size
                ' also applies everywhere else that reads it.
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The old font is disposed only when it is neither the form's own font, which an unset
        ' child font inherits, nor the font just assigned, so nothing still in use is released.
        If pvButton_Font IsNot Me.Font AndAlso pvButton_Font IsNot Friend_Index_Button.Font Then pvButton_Font.Dispose()
        ' The image button gets a 7.25 pt regular font in the same family, with the same dispose
        ' check on the font it replaces.
        Friend_Index_Image_Button.Font = New Font(pvImage_Font.FontFamily, 7.25)
        If pvImage_Font IsNot Me.Font AndAlso pvImage_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                Dim pvIFS_Image_No As Integer
                ' Image_Number is 1-based into whichever icon table Image_ID picks below.
                pvIFS_Image_No = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Index_Type sets how many lines the button shows, with lines joined by CR+LF.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        ' Type "S" shows Button_01 and Button_02, plus Button_04 as a third line
                        ' when Fuka_Line is "Y".
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + ControlChars.CrLf + dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + ControlChars.CrLf + dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M"
                        ' Type "M" can grow to four lines: with Comment_Line "Y" and Fuka_Line "Y"
                        ' the text is Button_01, Button_02, Button_03 and Button_04; a value other
                        ' than "N" or "Y" adds nothing.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + ControlChars.CrLf + dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + ControlChars.CrLf + dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + ControlChars.CrLf + dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "L"
                        ' Type "L" builds its text exactly as type "M" does.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + ControlChars.CrLf + dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + ControlChars.CrLf + dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + ControlChars.CrLf + dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select

                ' Colours follow status: "H" and "D" use the hold and delete colour options, and
                ' "A" depends on Color_Mode.
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' In the normal colour mode, ID "F" gets the folder colours, "L"
                                ' the shortcut colours and any other ID the file colours.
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
                                ' In mode "S" the entry stores its own ARGB parts; each must be 0
                                ' to 255, or Color.FromArgb throws.
                                Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                                Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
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
                ' Image priority: a checked entry ("C") shows image 9 of the main form's list,
                ' otherwise a deleted entry shows image 7, otherwise the icon table chosen by
                ' Image_ID.
                Select Case dtIndex(pvIndex_Entry - 1).Check

                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                ' Image_ID picks the table: "A", "F", "I" and "P" map to four icon
                                ' arrays, and any other value clears the image.
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvIFS_Image_No - 1).Image
                                        Exit Select
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvIFS_Image_No - 1).Image
                                        Exit Select
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(pvIFS_Image_No - 1).Image
                                        Exit Select
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvIFS_Image_No - 1).Image
                                        Exit Select
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                        Exit Select
                                End Select
                        End Select
                End Select
        End Select

    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The click work sits in a separate routine so Friend_Index_005_Control mode "E" can reach
        ' it through PerformClick.
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens the entry's target by status and ID, shows a short message on failure, and then asks
    ''' the main form to close index windows unless the folder branch returned early.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' A folder is handed to the main filer's drag-drop routine as a path drop,
                        ' with status "N", mode "P" and entry 1, then logged to history.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Leaving here skips the close request at the end, so index windows stay
                        ' open after a folder jump.
                        Exit Sub
                    Case "L"
                        Try
                            ' A shortcut is started by its stored path; history is written only if
                            ' the start succeeds, since the update follows Process.Start inside
                            ' the Try.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' Failure messages sit at the form's top, 100 pixels to its right, 350
                            ' pixels wide, and are shown by Friend_Short_Msg_Control.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Image_ID "P" means the entry's 1-based Image_Number picks a
                                ' program from dtParg_Icon that opens the file.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The file path is wrapped in quotes so a path with spaces
                                    ' reaches the program as one argument.
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, ControlChars.Quote & dtIndex(pvIndex_Entry - 1).Path & ControlChars.Quote)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Any other image ID opens the path with Explorer.
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                End Select
            Case "D"
                ' A deleted entry only reports that the shortcut was deleted, in a 300-pixel
                ' message, and still falls through to the close request.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached for every status except the folder jump, including a failed start.
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' Toggles the check mark between "C" and a single space; Friend_Image_SetUP treats only
        ' "C" as checked.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Dim pvIFS05_Folder_Entry As Integer
        pvIFS05_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry

        ' Folder_Entry is the 1-based row in dtFolder_Data_Dmy that mirrors this entry, so the
        ' check state is kept the same in both tables before the redraw.
        dtFolder_Data_Dmy(pvIFS05_Folder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()
    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' A right click on the image hands control to the main form's menu routine instead of this
        ' form's menu.
        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Builds the right-click menu for the entry's row in dtFolder_Data_Dmy, shows it modally,
    ''' turns the choice into a request word and carries out the request.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim pvStartInfo As System.Diagnostics.ProcessStartInfo

        ' Cleared so that a row ID other than "P" or "F", or a close choice on the file menu,
        ' leaves nothing to run in the final dispatch.
        dtFile_Call_Reqest = ""

        ' The folder entry, ID and file name are stored in shared globals because the file access
        ' and rename dialogs read them from there.
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' The folder menu lists eight items when a cooperation entry was loaded from the
                ' registry, otherwise seven, though all eight texts are filled.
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

                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                ' ShowDialog blocks until the menu closes, and its result comes back in
                ' dtLeft_Form_Select, so every request global must be set before this call.
                Friend_Left_Menu_Form.ShowDialog()
                ' Preset to "Skip" so the close choices, 0 and 1, fall through the final dispatch
                ' with no action.
                dtFile_Call_Reqest = "Skip"
                ' Going by the case comments, each case value is one above the array index of its
                ' menu text: case 2 is dtLeft_Form_Menu(1).
                Select Case dtLeft_Form_Select
                    Case 0

                    Case 1

                    Case 2
                        '新たなファイラー
                        dtFile_Call_Reqest = "New Filer"
                    Case 3
                        'Windowsのファイラー
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4
                        '削除
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5
                        'コピー
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6
                        'リネーム
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7
                        '切り取り
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8
                        '貼り付け
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select

            Case "F"
                ' The file menu has five entries and no paste; its cases run the same offset, so
                ' case 2 is delete.
                dtLeft_Form_Req_Menu_Entry = 5

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                Select Case dtLeft_Form_Select
                    Case 2
                        '削除
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3
                        'コピー
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4
                        'リネーム
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5
                        '切り取り
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 0

                    Case 1

                End Select
        End Select
        ' Runs the chosen request: a new filer copy, Explorer, or a file operation through the
        ' modal file access dialog.
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved to the registry first, because the new copy started
                ' with arguments "2 REG" reads its start folder from there.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                pvStartInfo = New System.Diagnostics.ProcessStartInfo
                ' The new copy is the program's own executable in its home directory.
                pvStartInfo.FileName = dcProgram_Home_Dir + "\Friend_of_Filer.exe"
                pvStartInfo.Arguments = "2" + " " + "REG"
                Try
                    System.Diagnostics.Process.Start(pvStartInfo)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Goto Filer"

                Try
                    ' Explorer opens the index entry's path, not the path of the dtFolder_Data_Dmy
                    ' row.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Delete", "Copy", "ReName", "Paste", "Cut"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The rename dialog takes the index window's geometry so it can place
                        ' itself over the entry.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Friend_Menu_ReName_Form.ShowDialog()
                        ' An empty new name means the rename was cancelled, so the routine ends
                        ' before the file access dialog runs.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case "Paste"
                        ' A paste targets the folder row's own path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                    Case Else
                        '何もしない
                End Select
                ' The file access dialog does the operation named in dtFile_Call_Reqest and
                ' reports through dtFile_IO_Status, where "N" gives the success message.
                Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & ControlChars.CrLf & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy and cut need no refresh; delete, rename and paste send dtFolder_Call_Path
                ' to the main filer as a path drop so its listing is reloaded.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"

                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
        End Select

    End Sub
End Class
