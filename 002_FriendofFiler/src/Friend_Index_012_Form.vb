' Displays one entry of the shared dtIndex table as a small form holding a text button and an
' image button, and acts on that entry when it is clicked. The caller picks the entry and a
' one-letter mode through dtIndex_Form_012_Entry and dtIndex_Form_012_Mode, then either loads the
' form or calls Friend_Index_012_Control. Both paths copy these values into private fields and
' size the form from the record, and Friend_Image_SetUP redraws the text, colors and icon from
' that record. A left click on the text button launches the entry, a click on the image button
' toggles its check mark, and a right click opens a file or folder menu whose choice is carried
' out through Friend_File_Access_Form. Results go out through Friend_Short_Msg_Form and shared
' globals, and the main filer form is asked to refresh or close the index.
Imports System.IO

Public Class Friend_Index_012_Form
    ''' <summary>
    ''' One-based number of the dtIndex record this form shows. Every access uses pvIndex_Entry - 1,
    ''' so 3 reads dtIndex(2), and zero or a number past the table end makes those reads fail.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter last passed in. Load acts on C and O, and Friend_Index_012_Control acts on O, S,
    ''' R, P, G, E, T and Q.
    ''' </summary>
    Private pvIndex_Mode As Char

    Private Sub Friend_Index_012_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Copied into fields because every later handler reads pvIndex_Entry rather than the
        ' shared request value.
        pvIndex_Entry = dtIndex_Form_012_Entry
        pvIndex_Mode = dtIndex_Form_012_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Starts from the record's full stored geometry. Collapse mode below shrinks only the live
        ' form width and leaves the dtIndex Width intact, so the full width can be restored later.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Me.Text = "Friend_of_Filer_Index_012(" & dtProgram_Process_ID & ")"

        ' Text, colors and icon are built before the mode is applied, so a collapsed form still
        ' holds its full content behind the narrow width.
        Friend_Image_SetUP()

        ' C shrinks the form to a 24-pixel strip and O keeps the full width. Either way the letter
        ' is stored in the record's Mode; any other letter leaves Mode unchanged.
        Select Case pvIndex_Mode
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub

    ''' <summary>
    ''' Re-targets this already open form: the caller sets dtIndex_Form_012_Entry and
    ''' dtIndex_Form_012_Mode, then calls this to reposition the form and run one action. Geometry
    ''' is reset from the record on every call, so any call, even with Q, brings a collapsed form
    ''' back to full width.
    ''' </summary>
    Public Sub Friend_Index_012_Control()

        pvIndex_Entry = dtIndex_Form_012_Entry
        pvIndex_Mode = dtIndex_Form_012_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' S highlights with the select colors and R rebuilds the content. P acts like a click on
        ' the image button and toggles the check. G opens the right-click menu. E marks the record
        ' open and runs the entry as a left click would. T closes and disposes the form, and Q
        ' does nothing beyond the geometry reset.
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "P"
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' After Close and Dispose this form object cannot be shown again, so a later
                ' request for this entry needs a new instance.
                Me.Close()
                Me.Dispose()
            Case "Q"

        End Select

    End Sub
    ''' <summary>
    ''' Redraws the form from the current dtIndex record in three passes: fonts, then button text
    ''' and colors, then the icon. A record whose Status is not D, H or A skips everything after the
    ''' fonts and keeps whatever text, colors and image were shown before.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim wkImage_No As Integer

        Dim wkButton_Font As Font
        Dim wkText_Font As Font

        wkButton_Font = Friend_Index_Button.Font
        wkText_Font = Friend_Index_Image_Button.Font

        ' dtOption_Select_25 chooses the bold text size: 0 gives 9, 1 gives 9.5 and 2 gives 10
        ' points. Any other value is written back as 0, which repairs the shared option, and 9
        ' points is used.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(wkButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(wkButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(wkButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(wkButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The image button gets a fresh 7.25-point font in the regular style of its old font
        ' family.
        Friend_Index_Image_Button.Font = New Font(wkText_Font.FontFamily, 7.25)

        ' Each replaced font is disposed only when it is not the form's font, not the shared
        ' default font and no longer assigned to its button. Disposing a shared instance would
        ' break every control still drawing with it.
        If wkButton_Font IsNot Me.Font AndAlso wkButton_Font IsNot Control.DefaultFont AndAlso wkButton_Font IsNot Friend_Index_Button.Font Then
            wkButton_Font.Dispose()
        End If
        If wkText_Font IsNot Me.Font AndAlso wkText_Font IsNot Control.DefaultFont AndAlso wkText_Font IsNot Friend_Index_Image_Button.Font Then
            wkText_Font.Dispose()
        End If

        ' Button text is stacked with CrLf. F shows Button_01 only. S adds Button_02, plus
        ' Button_04 when Fuka_Line is Y. M and L add Button_02, then Button_03 if Comment_Line is
        ' Y, then Button_04 if Fuka_Line is Y. For example, type M with Comment_Line N and
        ' Fuka_Line Y gives the three lines Button_01, Button_02 and Button_04. An unknown
        ' Index_Type leaves the text unchanged.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "D", "H", "A"
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
            Case Else
                GoTo Label_012A
        End Select

        ' An active entry (A) in color mode N takes folder, shortcut or file colors according to
        ' its ID. In mode S it takes the record's own ARGB values for back and fore color, and any
        ' other color mode keeps the current colors. H uses the hold colors and D the delete
        ' colors.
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
                        ' Color.FromArgb raises ArgumentException if any stored component lies
                        ' outside 0 to 255, so these record values must stay in byte range.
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

        ' Image_Number is one-based within the table chosen by Image_ID below.
        wkImage_No = dtIndex(pvIndex_Entry - 1).Image_Number

        ' Icon precedence: a checked entry shows image list slot 9 whatever its status, a deleted
        ' entry then shows slot 7, and only otherwise is the entry's own icon used.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                Exit Sub
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "D"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                Exit Sub
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
            Case "A"
                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkImage_No - 1).Image
            Case "F"
                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wkImage_No - 1).Image
            Case "I"
                Friend_Index_Image_Button.BackgroundImage = dtImage(wkImage_No - 1).Image
            Case "P"
                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wkImage_No - 1).Image
            Case Else
                Friend_Index_Image_Button.BackgroundImage = Nothing
        End Select
Label_012A:

    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        Friend_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Runs the entry the way its ID asks, while a deleted entry only gets a warning message. Every
    ''' path except the folder case ends by asking the main filer form to close the index, including
    ''' after a failed launch.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "D"
                GoTo Label_012A
            Case "H", "A"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' A folder entry is handed to the main form's drag-drop routine as a
                        ' single path with status N and mode P, then recorded in history. Exit Sub
                        ' skips the close request, so the index stays open.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Friend_Module_History_Data_Update()
                        Exit Sub

                    Case "L"
                        Try
                            ' A shortcut entry is opened by the shell through Process.Start on the
                            ' path itself. History is updated only if the start did not throw.
                            Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' The warning box is placed level with this form and 100 pixels to its
                            ' right.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' An entry whose icon comes from dtParg_Icon is opened with that
                                ' icon record's program Path. The entry path is wrapped in double
                                ' quotes so a path with spaces stays one argument.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                                ' Skips the Explorer launch below whether or not the program
                                ' launch succeeded.
                                GoTo Label_012B
                        End Select

                        Try
                            ' Any other D entry is passed as the argument to Explorer, with
                            ' history updated only on a successful start.
                            Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case Else
                        GoTo Label_012B
                End Select
Label_012B:
        End Select

        ' Every path that is not a deleted entry jumps over the deleted-entry warning straight to
        ' the close request.
        GoTo Label_012C
Label_012A:
        dtShort_Mag_Top = Me.Top
        dtShort_Msg_Left = Me.Left + 100
        dtShort_Msg_Width = 300
        dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()

Label_012C:
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Dim wkFolder_Data_Entry As Integer

        ' Toggles the check mark between C and a single space. The value is then copied to the
        ' dtFolder_Data_Dmy record at Folder_Entry (one-based) so the two tables agree, and the
        ' redraw shows slot 9 or brings back the normal icon.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        wkFolder_Data_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(wkFolder_Data_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Friend_Image_SetUP()

    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        ' A right click on the icon defers to the main filer form instead of opening this entry's
        ' own menu.
        If e.Button = MouseButtons.Right Then
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
            Exit Sub
        End If

    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = MouseButtons.Right Then
            Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub

    ''' <summary>
    ''' Builds a right-click menu from the dtFolder_Data_Dmy record behind this entry and shows it
    ''' through the modal Friend_Left_Menu_Form. The choice becomes a request word in
    ''' dtFile_Call_Reqest, which is then carried out. Explorer and new-filer requests run here;
    ''' file operations go through the modal Friend_File_Access_Form.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim wk_Start_Info As New ProcessStartInfo

        ' Cleared first so that a file-menu choice outside 2 to 5 leaves an empty request, which
        ' the dispatch below turns into Exit Sub.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        ' Any ID other than F or P ends with no action, since it reaches the dispatch with an
        ' empty request.
        Select Case dtFile_Call_Index_ID
            Case "F"                                                                                'ファイル
                ' The menu returns a value one higher than the item's array slot: slot 1 (delete)
                ' comes back as 2 and slot 4 (cut) as 5, while 0 or 1 mean the menu was closed.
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
                    Case 2                                                              'ファイルの削除
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3                                                              'ファイルのコピー
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4                                                              'ファイルのリネーム
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5                                                             'ファイルの切り取り
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 0, 1         '本サブメニューを閉じる
                        Exit Sub
                End Select
            Case "P"                                                                                'フォルダ
                Friend_Module_Registry_Sub_Cooperation_Input()
                ' The item count is 8, which takes in the paste item at slot 7, only when the
                ' registry read leaves drCooperation_Entry above 0; otherwise it is 7.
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

                ' Default request: a choice with no matching case keeps Skip and leaves through
                ' the dispatch's Case Else.
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case 0, 1                                                           '本サブメニューを閉じる
                        Exit Sub
                    Case 2                                                              '新たなファィラーで開く
                        dtFile_Call_Reqest = "New Filer"
                    Case 3                                                              'Windowsのファイラーで開く
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4                                                              'ファイル削除
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5                                                              'ファイルコピー
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6                                                              'ファイルリネーム
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7                                                             'ファイル切り取り
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8                                                             'ファイル貼り付け
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select
                GoTo Label_012_Folder_Menu
            Case Else
                GoTo Label_012_Folder_Menu
        End Select

Label_012_Folder_Menu:

        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' New Filer writes the folder path to the registry first, then starts another copy
                ' of the program from dcProgram_Home_Dir with the arguments 2 REG, so the registry
                ' write must come before the start.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path                                 '登録するフォルダパス
                Friend_Module_Registry_Sub_Folder_Save()                                                    'レジストリの更新
                wk_Start_Info.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                wk_Start_Info.Arguments = "2 REG"
                Try
                    Process.Start(wk_Start_Info)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
                GoTo Label_012E

            Case "Goto Filer"
                Try
                    ' Goto Filer opens the dtIndex Path in Explorer, whereas New Filer uses the
                    ' dtFolder_Data_Dmy Path.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
                GoTo Label_012E

            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' ReName opens the modal rename dialog over the index's screen area. An
                        ' empty dtFile_ReName_File_Name afterwards means cancel, so the request
                        ' becomes SKIP and nothing else runs.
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
                        ' Paste targets the folder behind this entry.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select

            Case Else
                Exit Sub
        End Select

        ' The file dialog works from dtFile_Call_Reqest and the other dtFile_Call values set
        ' above. A dtFile_IO_Status of N afterwards means success, which is shown as an info
        ' message tagged with dtFile_Call_Reqest_Msg.
        Friend_File_Access_Form.ShowDialog()

        If dtFile_IO_Status = "N" Then
            dtShort_Mag_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 100
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf &
                          "リクエストを実行しました。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End If

        ' Delete, ReName and Paste then hand dtFolder_Call_Path to the main form's drag-drop
        ' routine with status N and mode P, while Copy and Cut leave the main form untouched.
        Select Case dtFile_Call_Reqest
            Case "Copy", "Cut", "SKIP"
            Case Else
                dtDrop_Index_Status = "N"
                dtDrop_Index_Mode = "P"
                dtDrop_Index_Path = dtFolder_Call_Path
                dtDrop_Index_Entry = 1
                Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
        End Select

Label_012E:
    End Sub
End Class
