''' <summary>
''' Shows one entry of the shared dtIndex table as a tab made of a text button and an image button,
''' and carries out the entry's actions when the user clicks them. The form always works on the
''' entry number held in pvIndex_Entry, which is 1-based, so record n is dtIndex(n - 1). Load and
''' Friend_Index_048_Control both copy the entry number and a one-letter mode from shared variables,
''' so callers must set dtIndex_Form_048_Entry and dtIndex_Form_048_Mode before either runs.
''' Friend_Image_SetUP rebuilds fonts, text, colours and icon from the record. The click and
''' right-click handlers pass their requests to other forms through shared dt* variables.
''' </summary>
Public Class Friend_Index_048_Form
    ''' <summary>
    ''' 1-based entry number into dtIndex, copied from dtIndex_Form_048_Entry on each Load or
    ''' Control call, so it holds the value from the most recent call.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command copied from dtIndex_Form_048_Mode; Load acts only on "C" and "O", while
    ''' Control also handles "S", "R", "P", "G", "E", "T" and "Q".
    ''' </summary>
    Dim pvIndex_Mode As Char

    Private Sub Friend_Index_048_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_048_Entry
        pvIndex_Mode = dtIndex_Form_048_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Geometry comes from the record, so entry 1 takes its bounds from dtIndex(0).
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Friend_of_Filer_Index_048(" & dtProgram_Process_ID & ")"

        ' Must run after pvIndex_Entry is assigned, because Friend_Image_SetUP reads the record
        ' through it.
        Call Friend_Image_SetUP()
        Select Case pvIndex_Mode
            ' "C" collapses the tab to 24 pixels wide but leaves the record's Width unchanged, so
            ' a later "O" can restore the full width.
            Case Is = "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case Is = "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub

    ''' <summary>
    ''' Re-reads the shared entry and mode and reapplies the record's bounds on every call, whatever
    ''' the mode, before acting on the mode.
    ''' </summary>
    Public Sub Friend_Index_048_Control()
        pvIndex_Entry = dtIndex_Form_048_Entry
        pvIndex_Mode = dtIndex_Form_048_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            ' Width was already set from the record above; this branch mainly records that the tab
            ' is open again.
            Case Is = "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' Selection colours stay on the button until a later "R" or a redraw by
            ' Friend_Image_SetUP replaces them with the status colours.
            Case Is = "S"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' "R" rebuilds fonts, text, colours and icon from the record, which picks up any
            ' changes made to it since the last draw.
            Case Is = "R"
                Call Friend_Image_SetUP()
            ' PerformClick runs Friend_Index_Image_Button_Click, so "P" toggles the check mark
            ' exactly as a user click would.
            Case Is = "P"
                Me.Friend_Index_Image_Button.PerformClick()
            ' "G" opens the same context menu as a right-click on the text button.
            Case Is = "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            ' Mode is set to "O" before the click, so the record is marked open when the click
            ' action runs and possibly closes the index.
            Case Is = "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            ' Closes and disposes the form; nothing on this instance should be called afterwards.
            Case Is = "T"
                Me.Close()
                MyBase.Dispose()
            ' For "Q" and any unknown letter, the call only reapplies the geometry above.
            Case Is = "Q"
                '処理無し
            Case Else
                '処理無し
        End Select
    End Sub

    Private Sub Friend_Image_SetUP()
        Dim imgEntry As Integer
        Dim pvButton_Font As Font
        Dim pvImage_Font As Font
        ' The old fonts are kept so they can be disposed after the new ones are assigned.
        pvButton_Font = Me.Friend_Index_Button.Font
        pvImage_Font = Me.Friend_Index_Image_Button.Font

        ' dtOption_Select_25 chooses the bold size: 0 gives 9pt, 1 gives 9.5pt and 2 gives 10pt.
        ' Any other value is reset to 0 in the shared option itself and gives 9pt.
        Select Case dtOption_Select_25
            Case Is = 0
                Me.Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
            Case Is = 1
                Me.Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case Is = 2
                Me.Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        Me.Friend_Index_Image_Button.Font = New Font(pvImage_Font.FontFamily, 7.25)
        ' A control with no font of its own returns the form's Font, so the old font is disposed
        ' only when it is neither the form's font nor the font now in use.
        If pvButton_Font IsNot Me.Font AndAlso pvButton_Font IsNot Me.Friend_Index_Button.Font Then pvButton_Font.Dispose()
        If pvImage_Font IsNot Me.Font AndAlso pvImage_Font IsNot Me.Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()

        ' Text is built only for statuses A, D and H. F shows Button_01 alone. S shows Button_01
        ' and Button_02, plus Button_04 when Fuka_Line is "Y". M and L add Button_03 when
        ' Comment_Line is "Y" and then Button_04. For example, type M with Comment_Line "Y" and
        ' Fuka_Line "N" gives three lines: Button_01, Button_02 and Button_03. Other statuses or
        ' types keep the previous text.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A", "D", "H"
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case Is = "F"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case Is = "S"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                                '処理無し
                            Case Is = "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case Is = "M"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case Is = "N"
                                '処理無し
                            Case Is = "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                                '処理無し
                            Case Is = "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case Is = "L"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case Is = "N"
                                '処理無し
                            Case Is = "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                                '処理無し
                            Case Is = "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
        End Select

        ' For status A with Color_Mode "N", colours come from the folder, shortcut or file option
        ' colours according to ID; a Color_Mode other than N or S leaves the colours unchanged. H
        ' and any unknown status both use the hold colours.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A"
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case Is = "N"
                        Select Case dtIndex(pvIndex_Entry - 1).ID
                            Case Is = "F"
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                            Case Is = "L"
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select
                    Case Is = "S"
                        ' Color.FromArgb takes alpha, red, green and blue in that order and throws
                        ' if any stored component is outside 0 to 255.
                        Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select
            Case Is = "H"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
            Case Is = "D"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
            Case Else
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select

        ' Icon priority: a checked entry shows ImageList image 9, otherwise a deleted entry shows
        ' image 7, otherwise the icon comes from the table picked by Image_ID. The GoTo skips the
        ' later choices.
        imgEntry = dtIndex(pvIndex_Entry - 1).Image_Number
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case Is = "C"
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                GoTo L0000
        End Select
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "D"
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                GoTo L0000
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
            Case Is = "F"
                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(imgEntry - 1).Image
            Case Is = "A"
                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(imgEntry - 1).Image
            Case Is = "I"
                Me.Friend_Index_Image_Button.BackgroundImage = dtImage(imgEntry - 1).Image
            Case Is = "P"
                Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(imgEntry - 1).Image
            Case Else
                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
        End Select

L0000:
    End Sub

    ''' <summary>
    ''' Real clicks and the "E" mode of Friend_Index_048_Control both arrive here.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Acts only for status A or H, showing a warning for D. Every path except the folder one ends
    ''' by asking the main form to close the index, and IDs other than F, L or D reach that request
    ''' without any other action.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case Is = "F"
                        ' Opening a folder reuses the main form's drop handling: status "N", mode
                        ' "P", the folder path and entry 1 are set before
                        ' Friend_Main_Public_Sub_DragDrop_Proc_Sub reads them.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Exit Sub skips the close request at the end, so the index stays open
                        ' after a folder is opened.
                        Exit Sub
                    Case Is = "L"
                        Try
                            ' History is updated only when Process.Start does not throw; on
                            ' failure a short message appears 100 pixels to the right of this tab.
                            Call Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case Is = "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case Is = "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The entry's path is wrapped in double quotes so that a path
                                    ' with spaces, such as C:\My Docs\a.txt, reaches the program
                                    ' linked to the dtParg_Icon entry as a single argument.
                                    Call Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else
                                Try
                                    ' Any other Image_ID hands the path to Explorer without added
                                    ' quotes.
                                    Call Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            Case Is = "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Runs after every branch above except the folder case, including the deleted-entry
        ' warning.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space, copies the new value to the matching
    ''' dtFolder_Data_Dmy record (Folder_Entry is 1-based), then redraws so the check icon appears
    ''' or disappears.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim dtFolder_Entry As Integer
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        dtFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(dtFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()
    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only the right button calls the main form's handler; a left click reaches the Click
        ' event instead.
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
    ''' Builds a context menu from the folder record linked to this entry. ID "P" gets seven items,
    ''' or eight with Paste when drCooperation_Entry is above 0; ID "F" gets five. The selected
    ''' command is then carried out here or through Friend_File_Access_Form.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim psiNewFiler As New ProcessStartInfo

        ' The request is cleared first so that a value left from an earlier call cannot run; for
        ' ID "F", a choice of 0 or 1 leaves it empty and nothing is done.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case Is = "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' drCooperation_Entry is read by Friend_Module_Registry_Sub_Cooperation_Input just
                ' above, and only a value above 0 adds the eighth, Paste, item.
                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
                    dtLeft_Form_Req_Menu_Entry = 7
                End If
                dtLeft_Form_Title = "インデックス右クリックメニュー"
                ' Each item ends with ChrW(12288), the full-width ideographic space.
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる" & ChrW(12288)
                dtLeft_Form_Menu(1) = "・新たなファィラーで開く" & ChrW(12288)
                dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く" & ChrW(12288)
                dtLeft_Form_Menu(3) = "・フォルダの削除" & ChrW(12288)
                dtLeft_Form_Menu(4) = "・フォルダのコピー" & ChrW(12288)
                dtLeft_Form_Menu(5) = "・フォルダのリネーム" & ChrW(12288)
                dtLeft_Form_Menu(6) = "・フォルダの切り取り" & ChrW(12288)
                dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け" & ChrW(12288)
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                ' dtLeft_Form_Select is one more than the chosen menu index. For example, choosing
                ' dtLeft_Form_Menu(3), folder deletion, returns 4, which maps to "Delete"; 1 is
                ' the close item and 0 means nothing was chosen.
                Call Friend_Left_Menu_Form.ShowDialog()

                ' "Skip" is the default for the folder menu and matches none of the request cases
                ' below, so closing the menu does nothing.
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case Is = 0, 1
                        '処理無し
                    Case Is = 2
                        dtFile_Call_Reqest = "New Filer"
                    Case Is = 3
                        dtFile_Call_Reqest = "Goto Filer"
                    Case Is = 4
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case Is = 5
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case Is = 6
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case Is = 7
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case Is = 8
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select

            Case Is = "F"
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる" & ChrW(12288)
                dtLeft_Form_Menu(1) = "・ファイルの削除" & ChrW(12288)
                dtLeft_Form_Menu(2) = "・ファイルのコピー" & ChrW(12288)
                dtLeft_Form_Menu(3) = "・ファイルのリネーム" & ChrW(12288)
                dtLeft_Form_Menu(4) = "・ファイルの切り取り" & ChrW(12288)
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Call Friend_Left_Menu_Form.ShowDialog()

                ' The file menu has no New Filer, Goto Filer or Paste items, so its values 2 to 5
                ' map directly to Delete, Copy, ReName and Cut.
                Select Case dtLeft_Form_Select
                    Case Is = 2
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case Is = 3
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case Is = 4
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case Is = 5
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case Is = 0, 1
                        '処理無し
                End Select
        End Select

        Select Case dtFile_Call_Reqest
            Case Is = "New Filer"
                ' The folder path is saved to the registry through dtOption_Folder_02 before the
                ' launch; the new Friend_of_Filer.exe is given only "2 REG", not the path itself.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                psiNewFiler.FileName = (dcProgram_Home_Dir & "\" & "Friend_of_Filer.exe")
                psiNewFiler.Arguments = "2 REG"
                Try
                    Call Process.Start(psiNewFiler)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case Is = "Goto Filer"
                Try
                    ' Uses the index entry's own path, not the folder record's path used by New
                    ' Filer and Paste.
                    Call Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case Is = "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    ' The rename dialog is positioned over this tab. An empty
                    ' dtFile_ReName_File_Name means it was cancelled, so the jump to L0020 skips
                    ' both the file-access dialog and the refresh.
                    Case Is = "ReName"
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Call Friend_Menu_ReName_Form.ShowDialog()
                        If Not dtFile_ReName_File_Name = "" Then
                            '処理無し
                        Else
                            dtFile_Call_Reqest = "SKIP"
                            GoTo L0020
                        End If
                    Case Is = "Paste"
                        ' The paste target is the folder record's path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                ' Friend_File_Access_Form carries out the request in dtFile_Call_Reqest, and
                ' afterwards dtFile_IO_Status "N" is taken as success.
                Call Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbNewLine & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy and Cut only prepare an operation, so only Delete, ReName and Paste refresh
                ' the main view at dtFolder_Call_Path through the same drop handling used for
                ' opening folders.
                Select Case dtFile_Call_Reqest
                    Case Is = "Copy", "Cut", "SKIP"

                        '処理無し
                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
        End Select
L0020:
    End Sub
End Class
