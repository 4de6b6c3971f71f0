''' <summary>
''' Shows one index tab as two buttons, a main caption button and a small image button, built from
''' the dtIndex entry named by the shared dtIndex_Form_007_Entry value. Load and
''' Friend_Index_007_Control both copy that entry number and the shared mode letter into the form's
''' fields, so a caller must set both shared values before showing the form or calling the control
''' method. Entry numbers are 1-based, which is why every dtIndex lookup subtracts one.
''' Friend_Image_SetUP derives the caption, font, colours and icon from the entry, and the control
''' method dispatches on the mode to resize, highlight, redraw or simulate clicks. The click and
''' right-click handlers hand work to the main filer form, other processes and modal forms, and all
''' of these exchange data only through shared dt variables.
''' </summary>
Public Class Friend_Index_007_Form
    ''' <summary>
    ''' 1-based position of this form's record in dtIndex. It is copied from dtIndex_Form_007_Entry
    ''' on Load and again on every control call, so the click handlers use the last entry assigned.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_007_Mode. Load reacts to C and O, and the control
    ''' method reacts to O, S, R, P, G, E, T and Q.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' インデックスフォーム７～１２初期処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Friend_Index_007_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The shared values are snapshotted because the parameterless click and mouse handlers
        ' rely on these fields to find their dtIndex record.
        pvIndex_Entry = dtIndex_Form_007_Entry
        pvIndex_Mode = dtIndex_Form_007_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Geometry comes from the record, so entry 1 reads dtIndex(0).
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Me.Text = "Friend_of_Filer_Index_007(" & dtProgram_Process_ID & ")"

        ' The caption, colours and icon are built before the mode switch. Mode C then only narrows
        ' the width.
        Call Friend_Image_SetUP()

        ' Mode C overrides the window width with 24 pixels but leaves the stored Width in dtIndex
        ' unchanged, so a later control call with mode O restores the full width. Either mode is
        ' written back into the record's Mode.
        Select Case pvIndex_Mode
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub
    ''' <summary>
    ''' インデックスフォーム制御
    ''' </summary>
    Public Sub Friend_Index_007_Control()
        ' Re-reads the shared entry and mode on every call, so the caller must set both before
        ' each call.
        pvIndex_Entry = dtIndex_Form_007_Entry
        pvIndex_Mode = dtIndex_Form_007_Mode

        ' Position and size are reset from the record for every mode before the mode is examined,
        ' including S, R and the click modes.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' Any letter not listed here, like Q, changes nothing beyond the geometry reset above.
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Exit Sub
            Case "S"
                ' The highlight stays until mode R redraws the buttons through Friend_Image_SetUP.
                ' That redraw only resets colours when the record's status is A, D or H.
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
                Exit Sub
            Case "R"
                Call Friend_Image_SetUP()
                Exit Sub
            Case "P"
                ' PerformClick raises the image button's Click handler, so the check mark toggles
                ' just as it does on a user click.
                Me.Friend_Index_Image_Button.PerformClick()
                Exit Sub
            Case "G"
                ' Opens the right-click menu without any mouse event.
                Call Friend_Index_Button_MouseDown_Sub_Proc()
                Exit Sub
            Case "E"
                ' The record's Mode is set to O first, and the click then runs the open action.
                ' That action usually ends by asking the main form to close the indexes.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
                Exit Sub
            Case "T"
                ' Disposing after Close releases the form's controls. The End Select that follows
                ' ends the method just as Exit Sub does elsewhere.
                Me.Close()
                Me.Dispose()
            Case "Q"
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' インデックァイメージ表記準備
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        ' The current fonts are held so they can be disposed once replaced.
        Dim objfntType As Font = Me.Friend_Index_Button.Font
        Dim objimgType As Font = Me.Friend_Index_Image_Button.Font

        ' dtOption_Select_25 picks a bold size of 9, 9.5 or 10 points. Any other value is reset to
        ' 0 in the shared option itself and uses 9.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(objfntType.FontFamily, 9, FontStyle.Bold)

            Case 1
                Me.Friend_Index_Button.Font = New Font(objfntType.FontFamily, 9.5, FontStyle.Bold)

            Case 2
                Me.Friend_Index_Button.Font = New Font(objfntType.FontFamily, 10, FontStyle.Bold)

            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(objfntType.FontFamily, 9, FontStyle.Bold)

        End Select
        ' The image button always gets a regular 7.25 point font in its current family.
        Me.Friend_Index_Image_Button.Font = New Font(objimgType.FontFamily, 7.25)
        ' The old font is disposed only if it is neither the parent's font nor the font now
        ' assigned. A control with no font of its own reports its parent's font, and disposing
        ' that would affect the parent.
        If objfntType IsNot Me.Friend_Index_Button.Parent.Font AndAlso objfntType IsNot Me.Friend_Index_Button.Font Then objfntType.Dispose()
        If objimgType IsNot Me.Friend_Index_Image_Button.Parent.Font AndAlso objimgType IsNot Me.Friend_Index_Image_Button.Font Then objimgType.Dispose()

        ' Only statuses A, D and H get a caption. Any other status returns here, leaving colours
        ' and icon as they were.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                ' Caption lines are joined with CRLF. F shows Button_01 only. S shows Button_01
                ' and Button_02, plus Button_04 when Fuka_Line is Y. M and L show Button_01 and
                ' Button_02, then Button_03 when Comment_Line is Y, then Button_04 when Fuka_Line
                ' is Y. For example, type M with both flags set to Y gives four lines. An unknown
                ' type keeps the previous text.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                    Case "M"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03

                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                    Case "L"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03

                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                End Select

            Case Else
                Exit Sub

        End Select

        ' Status A takes its colours from Color_Mode. Mode N chooses by ID: F uses the folder
        ' colours, L the Shcat colours and anything else the file colours. Any other Color_Mode
        ' keeps the current colours.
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
                        ' Mode S builds both colours from the record's stored alpha, red, green
                        ' and blue numbers. Color.FromArgb throws ArgumentException if any of them
                        ' lies outside 0 to 255.
                        Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)

                End Select ' 色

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

        ' Image_Number is 1-based within whichever icon table Image_ID selects below.
        Dim wkImage_No As Integer = dtIndex(pvIndex_Entry - 1).Image_Number
        ' A check mark takes precedence over everything else. It shows image 9 of the main form's
        ' image list and stops here.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                Exit Sub

        End Select
        Select Case dtIndex(pvIndex_Entry - 1).Status ' インデックス作成不可
            Case "D"
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)

            Case Else

                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                    Case "A"
                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkImage_No - 1).Image

                        Exit Sub
                    Case "F"
                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wkImage_No - 1).Image

                        Exit Sub
                    Case "I"
                        Me.Friend_Index_Image_Button.BackgroundImage = dtImage(wkImage_No - 1).Image

                        Exit Sub
                    Case "P"
                        Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wkImage_No - 1).Image

                        Exit Sub

                    Case Else
                        Me.Friend_Index_Image_Button.BackgroundImage = Nothing

                End Select

        End Select
    End Sub
    ''' <summary>
    ''' インデックスボタンインデックスのクリック時のアクション
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The body lives in a separate method, and the click is also raised by PerformClick from
        ' control mode E.
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' インデックスボタンインデックスのクリック時のアクション処理本体
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' Statuses A and H act on the record's ID. Status D only shows a notice, and any other
        ' status does nothing before the final close request.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' A folder is opened in the main filer by filling the dtDrop_Index_*
                        ' shared values and then calling the main form's drag-drop routine. The
                        ' path is added to history afterwards.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1

                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Returning here skips the close request at the end, so opening a folder
                        ' leaves the index displayed.
                        Exit Sub

                    Case "L"
                        Try
                            ' Process.Start hands the path to the shell. History is updated only
                            ' if the start succeeds. A failure shows a short message 100 pixels
                            ' right of this form and 350 pixels wide.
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

                    Case "D"
                        ' For ID D with Image_ID P, the dtParg_Icon entry named by Image_Number
                        ' supplies the program to run. The file path is wrapped in double quotes
                        ' so a path with spaces arrives as one argument. Other Image_IDs open the
                        ' path with Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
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

            ' A deleted record is not opened. It only gets a 300-pixel notice.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached on every path except the folder branch, which returned earlier.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub
    ''' <summary>
    ''' インデックスイメージボタンインデックスのクリック時のアクション
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' Toggles Check between C and a single space.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "

        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"

        End If
        ' The new check state is copied to the matching dtFolder_Data_Dmy record, whose 1-based
        ' number is held in Folder_Entry. The redraw then shows either the check image or the
        ' record's normal icon.
        Dim wkFolder_Entry As Integer = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(wkFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()

    End Sub
    ''' <summary>
    ''' インデックスイメージボタンインデックスボタンダウン時のアクション
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only the right button is handled here. A left click reaches the Click handler instead.
        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub
    ''' <summary>
    ''' インデックスボタンインデックスボタンダウン時のアクション
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button opens the menu. Control mode G reaches the same routine without a
        ' mouse event.
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    ''' <summary>
    ''' インデックスボタンインデックスボタンダウン時のアクション
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        ' Used only by the New Filer request.
        Dim wkInfo As New ProcessStartInfo

        ' Cleared so that a folder ID other than P or F, or a menu choice of 0 or 1, ends in the
        ' empty Case Else below.
        dtFile_Call_Reqest = ""

        ' The folder record's number, ID and file name are published in shared dtFile_Call_*
        ' values before any dialog runs.
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            Case "P"
                ' Registry data is read first because drCooperation_Entry decides the menu length.
                ' With a positive value all 8 items show, including paste. Otherwise only 7 show.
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
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250

                ' The numbers returned in dtLeft_Form_Select run one above the menu array index,
                ' so 2 means dtLeft_Form_Menu(1). Values 0 and 1 request nothing.
                Friend_Left_Menu_Form.ShowDialog()

                ' Skip is the default for the P menu. It matches no request in the dispatch below,
                ' so nothing runs.
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case 0, 1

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
                ' The file menu has 5 items, and selections 2 to 5 map to delete, copy, rename and
                ' cut.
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
                        '動作選択なし
                End Select

        End Select

        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved to the option and the registry before a second
                ' Friend_of_Filer.exe is started from the program's home directory with the
                ' arguments 2 REG.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                wkInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                wkInfo.Arguments = "2 REG"
                Try
                    Process.Start(wkInfo)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Goto Filer"
                Try
                    ' Explorer is given the index record's own path, not the dtFolder_Data_Dmy
                    ' path.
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
                        ' The index geometry is passed on for the rename dialog. An empty
                        ' dtFile_ReName_File_Name afterwards counts as a cancel: the request
                        ' becomes SKIP and the method returns without running the file access
                        ' dialog.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Call Friend_Menu_ReName_Form.ShowDialog()

                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub

                        End If

                    Case "Paste"
                        ' Paste targets the folder record's path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select

                ' The modal file access form carries out the request. A dtFile_IO_Status of N
                ' afterwards produces the completion notice, which includes the request's
                ' description.
                Call Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If

                ' Delete, ReName and Paste refresh the main filer through its drag-drop routine
                ' using dtFolder_Call_Path. Copy and Cut skip that refresh.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                        ' 何もしない
                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1

                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                End Select

            Case Else
        End Select

    End Sub
End Class
