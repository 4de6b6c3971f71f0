''' <summary>
''' Each instance shows one index entry as a side tab, with a caption button and an image button,
''' and takes its position, text, colours and icon from the shared dtIndex table. Callers choose the
''' entry and a one-letter command by setting dtIndex_Form_015_Entry and dtIndex_Form_015_Mode
''' before loading the form or calling Friend_Index_015_Control. Both paths copy those globals into
''' the private fields and then reposition the form. A left click on the caption opens the entry and
''' then asks the main form to close the index. A right click on it raises a file or folder menu,
''' and the image button toggles the entry's check mark.
''' </summary>
Public Class Friend_Index_015_Form
    ''' <summary>
    ''' 1-based entry number into dtIndex, so every access subtracts 1; entry 1 reads dtIndex(0).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command: C, O, S, R, P, G, E, T or Q; any other letter only repositions the form.
    ''' </summary>
    Private pvIndex_Mode As Char

    Private Sub Friend_Index_015_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both fields must be set before Friend_Image_SetUP runs, because it indexes dtIndex
        ' through pvIndex_Entry.
        pvIndex_Entry = dtIndex_Form_015_Entry
        pvIndex_Mode = dtIndex_Form_015_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Geometry comes from the index record, so the form opens where the main form laid out
        ' this entry.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left

        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' Adding the process ID to the caption tells apart index windows from different running
        ' instances.
        Me.Text = "Friend_of_Filer_Index_015(" & dtProgram_Process_ID & ")"

        Call Friend_Image_SetUP()

        ' "C" shrinks the form to a 24-pixel strip and "O" keeps the record's full width; both
        ' write the chosen mode back to the record.
        Select Case pvIndex_Mode
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub

    ''' <summary>
    ''' Re-reads the shared entry and command globals on every call, so the caller must set both
    ''' first; one form object can be re-pointed at another entry this way.
    ''' </summary>
    Sub Friend_Index_015_Control()
        pvIndex_Entry = dtIndex_Form_015_Entry
        pvIndex_Mode = dtIndex_Form_015_Mode

        ' Geometry is reset before the dispatch, so every command leaves the form at the record's
        ' full width, including ones that do nothing else.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left

        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' "S" changes only the caption button's colours to the selection colours; a later
                ' "R" runs Friend_Image_SetUP, which puts the status colours back.
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "P"
                ' "P" goes through the image button's click handler, so the check mark is toggled,
                ' copied to the folder data and redrawn just as for a real click.
                Me.Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' "E" sets the mode to open before clicking, so the record reads as open while the
                ' entry runs and the close request follows.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            Case "T"
                ' "T" ends this window for good; the form must be created again to show the entry.
                Me.Close()
                Me.Dispose()
            Case "Q"
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Redraws both buttons from the current record: fonts first, then caption text, colours and
    ''' finally the icon, with early exits that leave later parts unchanged.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim wkButtonFont As Font
        Dim wkImageFont As Font
        Dim wkBack_Ground_Entry As Integer

        wkButtonFont = Me.Friend_Index_Button.Font
        wkImageFont = Me.Friend_Index_Image_Button.Font

        ' Option 0, 1 and 2 give a bold caption of 9, 9.5 and 10 points.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(wkButtonFont.FontFamily, 9, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New Font(wkButtonFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New Font(wkButtonFont.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' Any other option value is written back as 0, so the stored setting is corrected
                ' as well as the display.
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(wkButtonFont.FontFamily, 9, FontStyle.Bold)
        End Select

        Me.Friend_Index_Image_Button.Font = New Font(wkImageFont.FontFamily, 7.25)
        ' Each old font is disposed only if it is no longer on the button and is not the form's
        ' own font, which the button may share by inheritance; freeing a font still in use would
        ' break drawing.
        If wkButtonFont IsNot Me.Font AndAlso wkButtonFont IsNot Me.Friend_Index_Button.Font Then wkButtonFont.Dispose()
        If wkImageFont IsNot Me.Font AndAlso wkImageFont IsNot Me.Friend_Index_Image_Button.Font Then wkImageFont.Dispose()

        ' Only statuses A, D and H get text, colours and an icon; any other status returns here
        ' and keeps what the buttons showed before.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
            Case "D"
            Case "H"
            Case Else
                Exit Sub
        End Select

        ' Type F shows one line and S shows two, plus Button_04 when Fuka_Line is "Y". M and L add
        ' Button_03 when Comment_Line is "Y" and then Button_04; for example, M with both flags
        ' "Y" shows four lines. Any other type keeps the old caption.
        Select Case dtIndex(pvIndex_Entry - 1).Index_Type
            Case "F"
                Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
            Case "S"
                Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "Y"
                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                End Select
            Case "M"
                Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "Y"
                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                End Select
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "Y"
                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                End Select
            Case "L"
                Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "Y"
                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                End Select
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "Y"
                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                End Select
        End Select

        ' Status picks the colour pair. Active entries use either the option colours for their ID
        ' or their own stored ARGB values.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "N"
                        Select Case dtIndex(pvIndex_Entry - 1).ID
                            Case "F"
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                            Case "L"
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select
                    Case "S"
                        ' Each stored component goes through CInt; Color.FromArgb throws
                        ' ArgumentException for any value outside 0–255.
                        Me.Friend_Index_Button.BackColor = Color.FromArgb(CInt(dtIndex(pvIndex_Entry - 1).Colro_B_A_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_B_R_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_B_G_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_B_B_No))
                        Me.Friend_Index_Button.ForeColor = Color.FromArgb(CInt(dtIndex(pvIndex_Entry - 1).Colro_F_A_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_F_R_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_F_G_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_F_B_No))

                End Select
            Case "H"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
            Case "D"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
            Case Else
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select

        ' Image_Number is 1-based into whichever icon table Image_ID picks below.
        wkBack_Ground_Entry = dtIndex(pvIndex_Entry - 1).Image_Number

        ' The check icon (image 9) takes priority over everything else, so a checked deleted entry
        ' shows the check, not the deleted icon.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                Exit Sub
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "D"
                ' Deleted entries show the deleted icon (image 7) whatever their own image
                ' settings are.
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                Exit Sub
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
            Case "A"
                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkBack_Ground_Entry - 1).Image
            Case "F"
                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wkBack_Ground_Entry - 1).Image
            Case "I"
                Me.Friend_Index_Image_Button.BackgroundImage = dtImage(wkBack_Ground_Entry - 1).Image
            Case "P"
                Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wkBack_Ground_Entry - 1).Image
            Case Else
                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Runs the entry according to its ID. Every path ends by asking the main form to close the
    ''' index, except a folder entry, which returns before the close request.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' Only A and H entries run. A deleted entry shows a warning and closes the index, and any
        ' other status closes it silently.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
            Case "D"
                ' The message is placed at the form's top and 100 pixels to its right; CType to
                ' Short throws OverflowException past 32767.
                dtShort_Mag_Top = CType(Me.Top, Short)
                dtShort_Msg_Left = CType(Me.Left + 100, Short)
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
                Exit Sub
            Case "H"
            Case Else
                Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
                Exit Sub
        End Select

        ' F opens the folder inside the main filer, L shell-starts the stored path, and D opens it
        ' with a registered program or Explorer.
        Select Case dtIndex(pvIndex_Entry - 1).ID
            Case "F"
                ' These globals make the main form's drag-drop routine treat the path as if it
                ' were dropped on pane entry 1, which moves the filer to that folder.
                dtDrop_Index_Status = "N"
                dtDrop_Index_Mode = "P"
                dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                dtDrop_Index_Entry = 1
                Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                Call Friend_Module_History_Data_Update()
                ' This return skips the close request at the end, so the index stays open after
                ' moving to a folder.
                Exit Sub
            Case "L"
                Dim appPath As String

                appPath = dtIndex(pvIndex_Entry - 1).Path
                Try
                    ' On success the path goes into history; on failure only the warning shows,
                    ' and the index still closes below.
                    System.Diagnostics.Process.Start(appPath)
                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                    Call Friend_Module_History_Data_Update()
                Catch ex As System.Exception
                    dtShort_Mag_Top = CType(Me.Top, Short)
                    dtShort_Msg_Left = CType(Me.Left + 100, Short)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                  "登録されたショートカットにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "D"
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                    Case "P"
                        ' Image_Number here is a 1-based entry into dtParg_Icon, whose Path names
                        ' the program that opens the file.
                        dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                        Try
                            ' The document path is wrapped in quotes so a path with spaces reaches
                            ' the program as one argument.
                            Call System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As System.Exception
                            dtShort_Mag_Top = CType(Me.Top, Short)
                            dtShort_Msg_Left = CType(Me.Left + 100, Short)
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                          "登録されたファイルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case Else
                        Try
                            ' Without a registered program the path is handed to Explorer.
                            Call System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path) 'エクスプローラで開く
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As System.Exception
                            dtShort_Mag_Top = CType(Me.Top, Short)
                            dtShort_Msg_Left = CType(Me.Left + 100, Short)
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                          "登録されたファイルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                End Select

        End Select

        ' Reached after L and D entries, even when starting the process failed, and for any other
        ' ID.
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    ''' <summary>
    ''' Toggles the check between "C" and a blank and copies it to the matching folder-data row, so
    ''' the mark holds when that data is used elsewhere.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim wkFolder_Entry As Integer

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        wkFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' Folder_Entry is 1-based into dtFolder_Data_Dmy.
        dtFolder_Data_Dmy(wkFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()
    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        'Right Button Click Check Filer Move Menu
        If e.Button = MouseButtons.Right Then
            ' Only the right button is handled; the left click reaches the Click handler above.
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub

    ''' <summary>
    ''' Shows a right-click menu for the folder or file behind this entry, turns the choice into a
    ''' request word and carries it out. Disk operations go through Friend_File_Access_Form.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim processParam As New System.Diagnostics.ProcessStartInfo()

        ' Cleared first; a file-menu choice that matches nothing leaves it empty, and empty
        ' matches no case below.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The kind and name come from the folder data row, not from the index record.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            Case "P"  'Folder Pass
                ' This reads the shared cooperation setting; a positive drCooperation_Entry allows
                ' 8 menu items, so "paste" (item 7) appears, while 7 items hide it.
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

                dtLeft_Form_Req_Top = CType(Me.Top, Short)
                dtLeft_Form_Req_Left = CType(Me.Left + 250, Short)
                Friend_Left_Menu_Form.ShowDialog()

                ' Defaults to "Skip" so closing the menu or picking item 1 does nothing below.
                dtFile_Call_Reqest = "Skip"
                ' The selection number is the menu index plus 1; for example, "folder copy" at
                ' dtLeft_Form_Menu(4) comes back as 5 and becomes "Copy".
                Select Case dtLeft_Form_Select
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

            Case "F"                      'File Pass
                ' Files get five items and no New Filer or Paste; choice numbers again run one
                ' above the menu index.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

                dtLeft_Form_Req_Top = CType(Me.Top, Short)
                dtLeft_Form_Req_Left = CType(Me.Left + 250, Short)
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
                ' The folder reaches the new instance through the saved registry option, not the
                ' command line; "2 REG" is the argument passed with it.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                processParam.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                processParam.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(processParam)
                Catch ex As System.Exception
                    dtShort_Mag_Top = CType(Me.Top, Short)
                    dtShort_Msg_Left = CType(Me.Left + 100, Short)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"

                Try
                    ' Uses the index record's path, while New Filer uses the folder data row's
                    ' path.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path) 'エクスプローラで開く
                Catch ex As System.Exception
                    dtShort_Mag_Top = CType(Me.Top, Short)
                    dtShort_Msg_Left = CType(Me.Left + 100, Short)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The index geometry lets the rename dialog place itself over this entry.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                        Friend_Menu_ReName_Form.ShowDialog()

                        ' An empty new name means the rename was cancelled, so nothing reaches the
                        ' file access step.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If

                    Case "Paste"
                        ' Paste target is the folder of this entry.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select

                ' The file access dialog carries out the request held in dtFile_Call_Reqest and
                ' reports back through dtFile_IO_Status.
                Friend_File_Access_Form.ShowDialog()

                ' "N" is the status that shows the completion message built from the request text.
                If CStr(dtFile_IO_Status) = "N" Then
                    dtShort_Mag_Top = CType(Me.Top, Short)
                    dtShort_Msg_Left = CType(Me.Left + 100, Short)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbNewLine &
                                  "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                Select Case dtFile_Call_Reqest
                    ' Copy and Cut end here without refreshing the filer.
                    Case "Copy", "Cut", "SKIP"
                        Exit Sub
                End Select

                ' Delete, ReName and Paste reload the main filer at dtFolder_Call_Path through the
                ' drag-drop routine, as a folder click does.
                dtDrop_Index_Status = "N"
                dtDrop_Index_Mode = "P"
                dtDrop_Index_Path = dtFolder_Call_Path
                dtDrop_Index_Entry = 1
                Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
        End Select


    End Sub
End Class
