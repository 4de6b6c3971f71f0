''' <summary>
''' Shows one entry of the shared dtIndex array as a small form holding a text button and an image
''' button, placed and sized from that entry's Top, Left, Width and Height. Load and
''' Friend_Index_028_Control both take the entry number and a mode letter from
''' dtIndex_Form_028_Entry and dtIndex_Form_028_Mode, so a caller must set those globals before
''' showing the form or calling the control method. Friend_Image_SetUP builds the button text,
''' colours and icon from the entry's fields and is re-run whenever the entry changes. A left click
''' opens or launches the entry and then calls the main form's Friend_Public_Sub_Index_Close_Reqest,
''' except when the entry opens in the main filer, which returns before that call. A click on the
''' image button toggles the entry's check mark, and a right click opens a context menu whose choice
''' is passed through shared dt globals to the rename and file-access dialogs.
''' </summary>
Public Class Friend_Index_028_Form
    ''' <summary>
    ''' One-based position of this form's entry; every access reads dtIndex(pvIndex_Entry - 1), so
    ''' entry 3 reads dtIndex(2).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Single-letter mode copied from the shared global; Load and Friend_Index_028_Control each
    ''' pick their action from it.
    ''' </summary>
    Dim pvIndex_Mode As Char

    Private Sub Friend_Index_028_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both values are copied into fields so that later clicks keep working on this entry after
        ' the shared globals are reused for another form.
        pvIndex_Entry = dtIndex_Form_028_Entry
        pvIndex_Mode = dtIndex_Form_028_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Position and size come from the entry itself, so the form sits exactly where the entry's
        ' layout places it.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The process ID in the caption keeps the title different between running copies of the
        ' program.
        Me.Text = "Friend_of_Filer_Index_028(" & dtProgram_Process_ID & ")"

        ' Text, colours and icon must be drawn before the mode check below, which can narrow the
        ' form afterwards.
        Call Friend_Image_SetUP()

        ' Mode "C" shrinks the form to a 24-pixel strip, while "O" keeps the full width; each
        ' writes the mode back to the entry so other code can see which state the form is in.
        Select Case pvIndex_Mode
            Case Is = "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case Is = "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub
    ''' <summary>
    ''' Entry point used while the form is already open: the caller sets dtIndex_Form_028_Entry and
    ''' dtIndex_Form_028_Mode, then calls this method. Every call first re-applies the entry's
    ''' geometry, then carries out the action for the mode letter; a letter not listed here only
    ''' repositions the form.
    ''' </summary>
    Public Sub Friend_Index_028_Control()
        pvIndex_Entry = dtIndex_Form_028_Entry
        pvIndex_Mode = dtIndex_Form_028_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            ' Restores the full width from the entry, which undoes the 24-pixel width that mode
            ' "C" sets in Load.
            Case Is = "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Exit Sub
            Case Is = "S"
                ' Uses the selection colours without touching the text or image; a later "R" call
                ' goes back to the colours for the entry's status.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
                Exit Sub
            Case Is = "R"
                Call Friend_Image_SetUP()
                Exit Sub
            Case Is = "P"
                ' Runs the image button's click handler, which toggles the check mark and redraws.
                Call Me.Friend_Index_Image_Button.PerformClick()
                Exit Sub
            Case Is = "G"
                ' Opens the same context menu as a right click on the text button.
                Call Friend_Index_Button_MouseDown_Sub_Proc()
                Exit Sub
            Case Is = "E"
                ' The mode is set to "O" before the click, so the entry counts as open while the
                ' click handler runs.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()
                Exit Sub
            Case Is = "T"
                Me.Close()
                ' The form is closed and then disposed through the base class, so this instance
                ' must not be used again after mode "T".
                Call MyBase.Dispose()
                Exit Sub
            Case Is = "Q"
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Redraws the entry in three passes: button fonts and text, then colours chosen by status,
    ''' then the image button's picture. An entry whose Status is not "A", "D" or "H" returns after
    ''' the font step and keeps its old text, colours and image.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pcIcon As Image
        Dim pvImage_Number As Integer
        Dim pdFont_B As Font
        Dim pdFont_I As Font

        pdFont_B = Friend_Index_Button.Font
        pdFont_I = Friend_Index_Image_Button.Font

        ' dtOption_Select_25 chooses the bold size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt.
        ' Any other value is reset to 0 in the shared option itself and then uses 9 pt.
        Select Case dtOption_Select_25
            Case Is = 0
                Friend_Index_Button.Font = New Font(pdFont_B.FontFamily, 9.0, FontStyle.Bold)
            Case Is = 1
                Friend_Index_Button.Font = New Font(pdFont_B.FontFamily, 9.5, FontStyle.Bold)
            Case Is = 2
                Friend_Index_Button.Font = New Font(pdFont_B.FontFamily, 10.0, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pdFont_B.FontFamily, 9.0, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(pdFont_I.FontFamily, 7.25)
        ' A Font holds a GDI handle, so each replaced font is disposed, but only when it is not
        ' the form's own Font (controls can inherit that object) and not the font that was just
        ' assigned.
        If pdFont_B IsNot Me.Font AndAlso pdFont_B IsNot Friend_Index_Button.Font Then pdFont_B.Dispose()
        If pdFont_I IsNot Me.Font AndAlso pdFont_I IsNot Friend_Index_Image_Button.Font Then pdFont_I.Dispose()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A", "D", "H"
                ' Index_Type sets how many lines the button shows. "F" shows only Button_01. "S"
                ' adds Button_02 and, when Fuka_Line is "Y", Button_04. "M" and "L" both add
                ' Button_02, then Button_03 when Comment_Line is "Y", then Button_04 when
                ' Fuka_Line is "Y". For example, an "M" entry with both flags "Y" shows four lines
                ' joined by vbCrLf.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case Is = "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case Is = "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case Is = "M"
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
                    Case Is = "L"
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
                Exit Sub
        End Select
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A"
                ' For an active entry, Color_Mode "N" picks theme colours by ID: "F" and "L" have
                ' their own pairs, and every other ID uses the file pair. "S" builds both colours
                ' from the entry's stored ARGB numbers. Any other Color_Mode leaves the button's
                ' current colours unchanged.
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case Is = "N"
                        Select Case dtIndex(pvIndex_Entry - 1).ID
                            Case Is = "F"
                                Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                            Case Is = "L"
                                Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else
                                Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select
                    Case Is = "S"
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select
            Case Is = "H"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
            Case Is = "D"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
            Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select
        pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number
        ' The checked picture (image 9 of the main form's ImageList) takes priority. A deleted
        ' entry gets image 7 next, and only after that does the entry's own icon apply.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case Is = "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                Exit Sub
        End Select
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "D"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                Exit Sub
        End Select
            ' Image_ID chooses one of four icon tables, and Image_Number is a one-based index into
            ' it, so Image_Number 1 reads element 0. Any other Image_ID clears the picture.
            Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                Case Is = "A"
                    pcIcon = dtIcon_ABC(pvImage_Number - 1).Image
                    Friend_Index_Image_Button.BackgroundImage = pcIcon
                    Exit Sub
                Case Is = "F"
                    pcIcon = dtIcon_Folder(pvImage_Number - 1).Image
                    Friend_Index_Image_Button.BackgroundImage = pcIcon
                    Exit Sub
                Case Is = "I"
                    pcIcon = dtImage(pvImage_Number - 1).Image
                    Friend_Index_Image_Button.BackgroundImage = pcIcon
                    Exit Sub
                Case Is = "P"
                    pcIcon = dtParg_Icon(pvImage_Number - 1).Image
                    Friend_Index_Image_Button.BackgroundImage = pcIcon
                    Exit Sub
                Case Else
                    Friend_Index_Image_Button.BackgroundImage = Nothing
            End Select
    End Sub
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Acts only on entries with Status "A" or "H". ID "F" hands the path to the main filer through
    ''' the dtDrop_Index globals. ID "L" starts the path through the shell. ID "D" opens the path
    ''' with a registered program or with Explorer. Each successful launch records the path in the
    ''' history. A failed launch shows a short message placed 100 pixels right of this form, and a
    ''' deleted entry shows a notice instead.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case Is = "F"
                        ' These four globals must be set before
                        ' Friend_Main_Public_Sub_DragDrop_Proc_Sub is called, because that
                        ' procedure reads them as its input.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Returning here skips the index close request at the end, so the index
                        ' forms stay open after a folder is opened in the main filer.
                        Exit Sub
                    Case Is = "L"
                        Try
                            ' Process.Start with only a path uses the shell to open it, so the
                            ' history is updated only when that call does not throw.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case Is = "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case Is = "P"
                                ' For Image_ID "P", the icon number also selects the program:
                                ' dtParg_Icon(Image_Number - 1).Path is started with the index
                                ' path in double quotes, so a path containing spaces stays a
                                ' single argument.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, Chr(34) & dtIndex(pvIndex_Entry - 1).Path & Chr(34))
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            Case Is = "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached after every case except the folder case above, including statuses outside "A",
        ' "H" and "D", which do nothing else.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim pvFolder_Entry As Integer

        ' Switches between "C" and a single space, copies the new value into dtFolder_Data_Dmy
        ' through the entry's one-based Folder_Entry, and then redraws so the checked image
        ' appears or the normal icon returns.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        pvFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(pvFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()
    End Sub
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' A right click on the image button goes to the main form's handler, not to this
            ' form's own menu.
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Builds the right-click menu in the shared dtLeft_Form globals, shows Friend_Left_Menu_Form
    ''' as a modal dialog, and turns dtLeft_Form_Select into a request string in dtFile_Call_Reqest.
    ''' The second Select then carries out that request. The menu depends on the ID of the
    ''' folder-data row that the entry points to ("P" or "F"), not on the index entry's own ID.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim objProcessStartInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo

        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case Is = "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' The menu count is 8 when Friend_Module_Registry_Sub_Cooperation_Input leaves
                ' drCooperation_Entry above zero, and 7 otherwise; the eight texts fill rows 0 to
                ' 7, and the paste text is row 7.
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

                Friend_Left_Menu_Form.ShowDialog()
                ' Set before reading the choice, so values 0 and 1 leave "Skip". That string
                ' matches no case in the request Select below, so nothing is run.
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case Is = 0
                    Case Is = 1
                    Case Is = 2
                        ' Each choice value here is one above the row of its menu text: value 2
                        ' pairs with row 1, value 4 (Delete) with row 3, and value 8 (Paste) with
                        ' row 7.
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
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250

                Friend_Left_Menu_Form.ShowDialog()
                ' In this five-row file menu, values 2 to 5 map to Delete, Copy, ReName and Cut.
                ' Values 0 and 1 leave dtFile_Call_Reqest as the empty string set at the start, so
                ' nothing runs afterwards.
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
                End Select
        End Select
        Select Case dtFile_Call_Reqest
            Case Is = "New Filer"
                ' The folder path is saved to the registry through dtOption_Folder_02 before the
                ' new copy of Friend_of_Filer.exe starts with the arguments "2 REG", so the folder
                ' is stored before that process is launched.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                objProcessStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                objProcessStartInfo.Arguments = "2 REG"
                Try
                    Process.Start(objProcessStartInfo)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case Is = "Goto Filer"
                Try
                    ' Uses the index entry's Path, while the "New Filer" case above uses the path
                    ' of the folder-data row.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case Is = "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case Is = "ReName"
                        ' The rename dialog takes its position from the entry's geometry. An empty
                        ' dtFile_ReName_File_Name after the dialog closes means no new name was
                        ' given, so the request becomes "SKIP" and the method returns before the
                        ' file-access dialog opens.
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
                        ' Paste writes into the folder of the folder-data row the entry points to.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                ' Friend_File_Access_Form does the file work from the dtFile_Call globals set
                ' above. A dtFile_IO_Status of "N" afterwards leads to a confirmation message
                ' carrying the request's label.
                Call Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' After Delete, ReName or Paste, the main filer is reloaded from
                ' dtFolder_Call_Path through the same drag-drop globals used for opening a folder.
                ' Copy and Cut skip the reload.
                Select Case dtFile_Call_Reqest
                    Case Is = "Copy", "Cut", "SKIP"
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
