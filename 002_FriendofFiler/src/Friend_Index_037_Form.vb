''' <summary>
''' Shows one entry of the shared dtIndex table as a small window with a text button and an image
''' button, and turns clicks on them into actions on that entry's path. Before loading the form or
''' calling Friend_Index_037_Control, the caller sets dtIndex_Form_037_Entry and
''' dtIndex_Form_037_Mode; both routines copy them into the fields, size the window from the stored
''' record and act on the mode letter. Friend_Image_SetUP paints the caption, colours and icon from
''' the record and is rerun after any change to it. A left click opens or launches the entry's path.
''' Clicking the image toggles its check mark in both dtIndex and dtFolder_Data_Dmy. A right click
''' opens a menu whose choice is carried out through the file access, rename and main filer forms
''' using shared globals.
''' </summary>
Public Class Friend_Index_037_Form
    '
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Command letter for the last load or control call, such as "C", "O", "S", "R", "P", "G", "E",
    ''' "T" or "Q".
    ''' </summary>
    Dim pvIndex_Mode As Char
    '
    Private Sub Friend_Index_037_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The slot and mode arrive through shared globals rather than parameters, so they must be
        ' set before the form is first shown.
        pvIndex_Entry = dtIndex_Form_037_Entry
        pvIndex_Mode = dtIndex_Form_037_Mode
        '
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        '
        Me.Text = "Friend_of_Filer_Index_037(" & dtProgram_Process_ID & ")"
        '
        Call Friend_Image_SetUP()
        '
        Select Case pvIndex_Mode
            Case "C"
                ' Mode "C" shrinks the window to a 24-pixel strip, keeps the stored height and
                ' position, and records "C" in the record.
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub

    Public Sub Friend_Index_037_Control()
        ' Re-reads the shared slot and mode, so a single form instance can be redirected to
        ' another record or command on each call.
        pvIndex_Entry = dtIndex_Form_037_Entry
        pvIndex_Mode = dtIndex_Form_037_Mode
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        ' Every call restores the stored width, so any call after a "C" collapse widens the window
        ' again before the mode is handled.
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        '
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' "S" only recolours the text button with the selection colours; the next
                ' Friend_Image_SetUP run replaces them with the status colours.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "P"
                ' "P" simulates a click on the image button, which toggles the check mark and
                ' repaints the window.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' "E" marks the record open, then runs the same action path as a left click,
                ' ending with the main form's close request for most entries.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' After "T", the form is disposed and this instance cannot be shown again; letters
                ' not listed here only update the geometry.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the fonts, caption, colours and icon from the record. It runs on load, on "R", and
    ''' after the check mark is toggled.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pvImage_Number As Integer
        '
        Dim pvBut_Font As Font
        Dim pvImg_Font As Font
        '
        Dim pvFont_Entry As Integer
        '
        pvBut_Font = Friend_Index_Button.Font
        pvImg_Font = Friend_Index_Image_Button.Font
        '
        pvFont_Entry = dtOption_Select_25
        Select Case pvFont_Entry
            Case 0
                Friend_Index_Button.Font = New Font(pvBut_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pvBut_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pvBut_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvBut_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        '
        Friend_Index_Image_Button.Font = New Font(pvImg_Font.FontFamily, 7.25)
        ' A control without its own font reports its parent's font, so the old font is disposed
        ' only when it is neither the parent's font nor still in use. This leaves the shared
        ' inherited font usable by the form.
        If pvBut_Font IsNot Friend_Index_Button.Parent.Font AndAlso pvBut_Font IsNot Friend_Index_Button.Font Then pvBut_Font.Dispose()
        If pvImg_Font IsNot Friend_Index_Image_Button.Parent.Font AndAlso pvImg_Font IsNot Friend_Index_Image_Button.Font Then pvImg_Font.Dispose()
        '
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                '
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        ' Lines are joined with CR LF. For type "S" with Fuka_Line "Y" the text is
                        ' Button_01, Button_02 and Button_04 on three lines.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_02
                        ' Only the value "Y" adds the line; "N" and any other value leave the text
                        ' at two lines.
                        If dtIndex(pvIndex_Entry - 1).Fuka_Line <> "N" Then
                            If dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_04
                            End If
                        End If
                    Case "M"
                        ' Types "M" and "L" build the same text. Button_03 comes before Button_04,
                        ' so both flags "Y" give four lines in the order 01, 02, 03, 04.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_02
                        If dtIndex(pvIndex_Entry - 1).Comment_Line <> "N" Then
                            If dtIndex(pvIndex_Entry - 1).Comment_Line = "Y" Then
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_03
                            End If
                        End If
                        If dtIndex(pvIndex_Entry - 1).Fuka_Line <> "N" Then
                            If dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_04
                            End If
                        End If
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_02
                        If dtIndex(pvIndex_Entry - 1).Comment_Line <> "N" Then
                            If dtIndex(pvIndex_Entry - 1).Comment_Line = "Y" Then
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_03
                            End If
                        End If
                        If dtIndex(pvIndex_Entry - 1).Fuka_Line <> "N" Then
                            If dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_04
                            End If
                        End If
                End Select
        End Select
        '
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                ' Active entries use the theme colours by ID for Color_Mode "N", or their own
                ' stored ARGB values for "S"; any other Color_Mode leaves the current colours
                ' unchanged.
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
                        ' Each colour is built from four per-record components (alpha, red, green,
                        ' blue), which Color.FromArgb requires to lie between 0 and 255.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select
            Case "H"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
            Case "D"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
            ' Statuses other than "A", "H" and "D" are painted with the hold colours.
            Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select
        '
        pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number
        '
        Select Case dtIndex(pvIndex_Entry - 1).Check
            ' A checked entry always shows fixed image 9 from the main form's image list, ahead of
            ' both the status and its own icon.
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        ' A deleted entry that is not checked shows fixed image 7 instead of its
                        ' own icon.
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                    Case Else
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
                                ' An unknown Image_ID clears the icon rather than keeping the
                                ' previous image.
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    Private Sub Friend_Index_Button_Click_Proc_Menu()   '2020/02/24
        ' Statuses "A" and "H" act on the path according to ID, "D" only shows a warning, and any
        ' other status does nothing before the close request below.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' A folder entry is handed to the main form through the drop globals
                        ' (status "N", mode "P", entry 1), the same route the main form's
                        ' drag-drop code reads.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        '
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Returning here skips the close request at the end, so a folder click
                        ' leaves the index open, unlike a shortcut or file click.
                        Exit Sub
                        '
                    Case "L"
                        Dim pvMsg As Exception
                        Try
                            ' Lets the shell open the stored path with its associated program.
                            ' History is recorded only if the start succeeds, because a failure
                            ' jumps straight to the catch.
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            '
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                            '
                        Catch pvMsg
                            ' The warning box is placed at this window's top, 100 pixels to the
                            ' right, and 350 pixels wide.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Dim pvMsg As Exception
                                Try
                                    ' With a program icon, the path stored in that icon's
                                    ' dtParg_Icon entry is launched with the entry's path wrapped
                                    ' in double quotes, so paths containing spaces stay one
                                    ' argument.
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    '
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch pvMsg
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Dim pvMsg As Exception
                                Try
                                    ' Without a program icon, the quoted path is passed to
                                    ' Explorer.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    '
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch pvMsg
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            Case "D"
                ' A deleted entry is not opened; a 300-pixel warning is shown at the same offset
                ' as the other messages.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        '
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' The check mark toggles between "C" and a single space (Chr(32)); any value other than
        ' "C" becomes "C".
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = Chr(32)
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        '
        Dim pvEntry As Integer
        ' Folder_Entry is the record's one-based link into dtFolder_Data_Dmy, and the new check
        ' value is copied there so both tables agree.
        pvEntry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(pvEntry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        '
        Call Friend_Image_SetUP()
    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only the right button is handled here; left clicks reach the Click handler instead.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub

    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()    '2020/02/24
        ' Built here but used only by the "New Filer" branch, which starts another copy of the
        ' program.
        Dim psFile_Info As New System.Diagnostics.ProcessStartInfo
        '
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        '
        Select Case dtFile_Call_Index_ID
            Case "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()      '共同作業実行DB 取得
                ' When drCooperation_Entry, filled by the registry read above, is above zero, the
                ' menu shows all 8 items including paste; otherwise only the first 7.
                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8        '共同作業用フォルダ追加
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
                '
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                ' The menu is modal, and dtLeft_Form_Select holds the user's choice when
                ' ShowDialog returns.
                Call Friend_Left_Menu_Form.ShowDialog()
                '
                dtFile_Call_Reqest = "Skip"
                '
                Select Case dtLeft_Form_Select
                    Case 0, 1
                    Case 2
                        ' Choice 2 maps to "New Filer", 3 to "Goto Filer", and 4 to 8 to the file
                        ' operations with their message suffix.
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
                ' The file menu has 5 items and sets no title, so it keeps whatever
                ' dtLeft_Form_Title was last assigned.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                '
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Call Friend_Left_Menu_Form.ShowDialog()
                '
                Select Case dtLeft_Form_Select
                    ' Here choices 2 to 5 map to Delete, Copy, ReName and Cut. Choices 0 and 1
                    ' leave the request empty, and nothing runs.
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
                    Case 0, 1
                End Select
        End Select
        '
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The selected folder path is saved to the registry before the new process starts,
                ' and the program is then started with arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()    '2020/02/24
                '
                psFile_Info.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                psFile_Info.Arguments = "2 REG"
                Dim pvMsg As Exception
                Try
                    System.Diagnostics.Process.Start(psFile_Info)
                Catch pvMsg
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
                '
            Case "Goto Filer"
                Dim pvMsg As Exception
                Try
                    ' Goto Filer opens the index record's own path in Explorer, not the folder
                    ' data path.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & dtIndex(pvIndex_Entry - 1).Path & """")
                Catch pvMsg
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
                '
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                '
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The rename form receives the index window's geometry through globals.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Call Friend_Menu_ReName_Form.ShowDialog()
                        ' An empty new name counts as a cancel: the request becomes "SKIP", and
                        ' the sub returns before the file access form is shown.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case "Paste"
                        ' Paste targets the selected folder's path from dtFolder_Data_Dmy.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                    Case Else
                End Select
                '
                Call Friend_File_Access_Form.ShowDialog()
                '
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & Chr(13) & Chr(10) & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                '
                Select Case dtFile_Call_Reqest
                    ' Copy and Cut skip the follow-up. Delete, ReName and Paste pass
                    ' dtFolder_Call_Path to the main form's drag-drop routine, using the same drop
                    ' globals as a folder click.
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
                '
        End Select
    End Sub

End Class
