''' <summary>
''' A small index-tab window that shows one entry of the shared dtIndex array, chosen by the 1-based
''' number in dtIndex_Form_032_Entry when the form loads or when Friend_Index_032_Control is called.
''' Load and the control method copy the entry's position and size onto the form, then
''' Friend_Image_SetUP builds the button text, colours and icon from the entry's status, type and
''' image fields. The control method acts on a one-letter mode in dtIndex_Form_032_Mode, so the
''' caller must set both globals before calling it. Clicking the main button opens or launches the
''' entry's path and then asks the main filer form to close its indexes. A right-click shows a file
''' or folder menu through the shared dtLeft_Form_* globals and hands the chosen request to the
''' file-access form, while clicking the image button toggles a check mark that is mirrored into
''' dtFolder_Data_Dmy.
''' </summary>
Public Class Friend_Index_032_Form
    ''' <summary>
    ''' One-based number of the dtIndex entry this form shows, so every access reads
    ''' dtIndex(pvIndex_Entry - 1); entry 1 is dtIndex(0).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_032_Mode on load and on each control call, and used to
    ''' choose the action taken.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' Fonts created by the latest Friend_Image_SetUP call, kept so the next call can dispose of
    ''' them once they are replaced.
    ''' </summary>
    Dim pvMade_Font As Font
    Dim pvMade_Font_Image As Font

    ''' <summary>
    ''' Reads the entry and mode globals, applies the colour options and the entry's geometry, and
    ''' then builds the buttons; the entry must be set before Friend_Image_SetUP runs because that
    ''' method indexes dtIndex with it.
    ''' </summary>
    Private Sub Friend_Index_032_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_032_Entry
        pvIndex_Mode = dtIndex_Form_032_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' The form's position and size mirror the stored entry, so moving the tab means changing
        ' Top, Left, Width and Height in dtIndex.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The process ID in the caption tells apart the index windows of separate running
        ' instances.
        Me.Text = "Friend_of_Filer_Index_032(" & dtProgram_Process_ID & ")"
        Call Friend_Image_SetUP()

            ' Mode "C" narrows the form to a 24-pixel strip and records "C" on the entry, and "O"
            ' records "O" with the full stored width kept; any other letter leaves the entry's
            ' Mode as it is.
            Select Case pvIndex_Mode
                Case "C"
                    Me.Width = 24
                    dtIndex(pvIndex_Entry - 1).Mode = "C"
                Case "O"
                    dtIndex(pvIndex_Entry - 1).Mode = "O"
                Case Else
            End Select
    End Sub
    ''' <summary>
    ''' Public entry point used by other forms: the caller sets dtIndex_Form_032_Entry and
    ''' dtIndex_Form_032_Mode, then calls this. The geometry is reapplied on every call before the
    ''' mode letter is handled.
    ''' </summary>
    Public Sub Friend_Index_032_Control()
        pvIndex_Entry = dtIndex_Form_032_Entry
        pvIndex_Mode = dtIndex_Form_032_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' Letters: O marks the entry open; S paints the select colours; R rebuilds text, colours
        ' and icon; P clicks the image button, which toggles the check; G opens the right-click
        ' menu; E marks it open and clicks the main button; T closes the form; Q and any other
        ' letter only reapply the geometry.
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' The select colours hold until a later R call or an image-button click runs
                ' Friend_Image_SetUP, which repaints the colours from the entry's status.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "P"
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' The entry is marked open before the simulated click, so it is already recorded
                ' as open when the click handler runs its action and possibly the close request.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' The form is closed and disposed, so this instance cannot be shown again; the
                ' form must be created anew.
                Me.Close()
                Me.Dispose()
            Case "Q"
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Sets the fonts, then the text, colours and icon, from the current dtIndex entry. The caption
    ''' and colours are set only for status A, D or H, and a different status leaves the earlier
    ''' appearance in place.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim NxtCount As Integer
        Dim pvOld_Font As Font
        Dim pvOld_Font_Image As Font

        ' The old fonts are read only for their font family; sizes and styles come from the option
        ' below.
        pvOld_Font = Friend_Index_Button.Font
        pvOld_Font_Image = Friend_Index_Image_Button.Font
        ' dtOption_Select_25 picks a bold size of 9, 9.5 or 10 points. Any other value is written
        ' back to the shared option as 0 and gives 9 points; for example, 7 becomes 0 and gives 9
        ' points.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(pvOld_Font.FontFamily, 9.0, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pvOld_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pvOld_Font.FontFamily, 10.0, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvOld_Font.FontFamily, 9.0, FontStyle.Bold)
        End Select
        ' The image button always gets a regular 7.25-point font in its current family.
        Friend_Index_Image_Button.Font = New Font(pvOld_Font_Image.FontFamily, 7.25)
        ' Each call creates new Font objects, so the font made on the previous call is disposed of
        ' once replaced; the reference test keeps the font now on the button from being disposed.
        If pvMade_Font IsNot Nothing AndAlso pvMade_Font IsNot Friend_Index_Button.Font Then pvMade_Font.Dispose()
        pvMade_Font = Friend_Index_Button.Font
        If pvMade_Font_Image IsNot Nothing AndAlso pvMade_Font_Image IsNot Friend_Index_Image_Button.Font Then pvMade_Font_Image.Dispose()
        pvMade_Font_Image = Friend_Index_Image_Button.Font
        ' Entries whose status is not A, D or H leave here, so their text, colours and icon stay
        ' as they were.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"

                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                        End Select
                    Case "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                            Case Else
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                            Case Else
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                        End Select
                End Select
            Case Else
                Exit Sub
        End Select
        ' Status A takes its colours from Color_Mode: "N" uses the option colours for the entry's
        ' ID, "S" uses the ARGB values stored on the entry, and any other mode keeps the current
        ' colours. Status H and D use the hold and delete colour options.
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
                        ' Color.FromArgb takes alpha, red, green and blue in that order and throws
                        ' an ArgumentException when any stored component is outside 0 to 255.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                    Case Else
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
        ' Image_Number is one-based into whichever icon array Image_ID selects.
        NxtCount = dtIndex(pvIndex_Entry - 1).Image_Number
        ' Icon order of precedence: a checked entry shows image 9 from the main form's image list,
        ' a deleted entry shows image 7, and otherwise the entry's own icon is shown.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "A"
                                ' For example, Image_ID "A" with Image_Number 3 shows
                                ' dtIcon_ABC(2).Image; an unknown Image_ID clears the icon.
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(NxtCount - 1).Image
                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(NxtCount - 1).Image
                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = dtImage(NxtCount - 1).Image
                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(NxtCount - 1).Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The click is handled in a separate procedure so that mode "E" in the control method
        ' reaches the same logic through PerformClick.
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' For status A or H, acts on the entry's ID. F sends the folder path to the main filer as a
    ''' drop request; L starts the stored path; D opens the path with the program linked by its
    ''' icon, or with Explorer. For status D, shows a warning instead.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"

                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' The drop globals make the main filer open this path as if it had been
                        ' dropped on index 1 in mode "P".
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Leaving here skips the close request at the end, so the index windows
                        ' stay open after a folder is opened.
                        Exit Sub
                    Case "L"
                        Try
                            ' The history is updated only when Process.Start returns without an
                            ' exception, because both lines sit after it in the Try block.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' On failure, a short warning message is placed 100 pixels right of
                            ' this form at its top, 350 pixels wide.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' The program path comes from the dtParg_Icon element whose icon
                                ' the entry shows, so the icon and the launched program stay
                                ' paired.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The path is wrapped in double quotes so a path with spaces
                                    ' reaches the program as one argument.
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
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
                    Case Else
                End Select
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case Else
        End Select

        ' Reached for every status, and for every ID except F, which returns earlier; asks the
        ' main form to close the index windows.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub


    ''' <summary>
    ''' Toggles the entry's Check between "C" and a single space, copies it to the dtFolder_Data_Dmy
    ''' element named by Folder_Entry (one-based), and then redraws so the check icon shows or
    ''' disappears.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim NxtCount As Integer

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        NxtCount = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(NxtCount - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()
    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only the right button acts, calling the main form's button procedure; other buttons are
        ' ignored.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
            Case Else
        End Select
    End Sub


    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Builds a context menu for the entry's folder-data item, shows it as a modal dialog, turns
    ''' the choice into a request string, and then runs that request through a new process,
    ''' Explorer, or the rename and file-access dialogs.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim pvProcess_Info As New ProcessStartInfo

        '右クリックメニューのサブメニューに飛ぶ即応がある場合、（フォルダや、ファイルの操作）は、ここから行う
        dtFile_Call_Reqest = ""
        ' The request starts empty, so an item whose ID is neither "F" nor "P" reaches the final
        ' Select with nothing to do.
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The ID and file name come from dtFolder_Data_Dmy through the entry's Folder_Entry, not
        ' from dtIndex itself.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "F"
                ' Five menu texts; the menu form is placed 250 pixels right of this form and reads
                ' these globals when it opens.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                ' ShowDialog blocks until the menu form writes the choice to dtLeft_Form_Select.
                Friend_Left_Menu_Form.ShowDialog()
                ' Selection 2 maps to Delete, 3 to Copy, 4 to ReName and 5 to Cut; 0, 1 and any
                ' other value leave the request empty, so nothing runs.
                Select Case dtLeft_Form_Select
                    Case 0
                    Case 1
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
                    Case Else
                End Select
            Case "P"
                ' Reads the cooperation settings from the registry; a positive drCooperation_Entry
                ' makes the count 8 instead of 7.
                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Cooperation_Input()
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
                ' The default "Skip" matches no case of the final Select, so closing the menu
                ' without a choice does nothing.
                dtFile_Call_Reqest = "Skip"
                ' Selection 2 maps to New Filer, 3 to Goto Filer, and 4 to 8 to Delete, Copy,
                ' ReName, Cut and Paste.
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
                    Case Else
                End Select
            Case Else
        End Select
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved to the registry as option folder 2 before a second copy
                ' of the program starts with the arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                pvProcess_Info.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pvProcess_Info.Arguments = "2 REG"
                Try
                    Process.Start(pvProcess_Info)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    ' Explorer opens the path stored on the dtIndex entry; the New Filer branch
                    ' uses the dtFolder_Data_Dmy path instead.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The rename dialog reads the index geometry to place itself. An empty
                        ' name after it closes counts as cancelled, so the request becomes "SKIP"
                        ' and the jump to Form_End bypasses the file access.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            GoTo Form_End
                        End If
                    Case "Paste"
                        ' A paste lands in this folder item's path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                    Case Else
                End Select

                ' The file-access dialog carries out dtFile_Call_Reqest; a status of "N"
                ' afterwards shows a completion message with the request's label.
                Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' After Delete, ReName or Paste, the main filer receives a drop request for
                ' dtFolder_Call_Path as index 1 in mode "P"; Copy and Cut skip it.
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
' Jump target for a cancelled rename, so the file access and the drop request are both skipped.
Form_End:
    End Sub

End Class
