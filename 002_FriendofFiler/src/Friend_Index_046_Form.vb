''' <summary>
''' Shows one entry of the shared dtIndex table as a pair of buttons: a text button built from the
''' entry's label lines and coloured by its status, and a small image button showing a check mark or
''' an icon. The form load and Friend_Index_046_Control both read the entry number and mode from the
''' globals dtIndex_Form_046_Entry and dtIndex_Form_046_Mode, so callers must set those first. The
''' entry number is 1-based, and each access uses entry - 1. Control dispatches on one-letter modes
''' to reposition, highlight, redraw, toggle, open the right-click menu, run the entry or close the
''' form. Clicking the text button launches the entry and then asks the main filer to close the
''' index. Right-clicking it opens a menu whose choice goes through dtFile_Call_Reqest to the
''' file-access dialog.
''' </summary>
Public Class Friend_Index_046_Form

    ''' <summary>
    ''' 1-based position of this form's row in dtIndex. It is refreshed from the global on load and
    ''' on every Control call, so all handlers act on the entry that was last set.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command read with the entry. It is kept only to choose the branch in Load and
    ''' Control.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' Takes the entry and mode from the globals, applies the option colours and the entry's stored
    ''' geometry, and draws the buttons before applying the mode. The process ID in the caption
    ''' tells apart index windows of different program instances.
    ''' </summary>
    Private Sub Friend_Index_046_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_046_Entry
        pvIndex_Mode = dtIndex_Form_046_Mode

        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        ' Position and size come from the dtIndex row, so the main filer decides the layout by
        ' filling those fields before the form is created.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        Text = "Friend_of_Filer_Index_046" & "(" & dtProgram_Process_ID & ")"

        ' Fonts, text and colours are built before the mode branch, so a collapsed form still has
        ' its content ready for when it is reopened.
        Call Friend_Image_SetUP()

        ' "C" narrows the form to a 24-pixel strip, and "O" keeps the full stored width. Both
        ' write the mode back into the row so other code can tell the open state. Any other mode
        ' leaves the row's Mode untouched.
        Select Case pvIndex_Mode
            Case "C"
                Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"

            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub
    ''' <summary>
    ''' Entry point for other forms to drive an existing index window: set dtIndex_Form_046_Entry
    ''' and dtIndex_Form_046_Mode, then call this. Geometry is re-read from the row on every call,
    ''' before any mode is handled.
    ''' </summary>
    Public Sub Friend_Index_046_Control()
        pvIndex_Entry = dtIndex_Form_046_Entry
        pvIndex_Mode = dtIndex_Form_046_Mode

        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O"        'Index Open
                Width = dtIndex(pvIndex_Entry - 1).Width

                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' Selection colours go on the text button only. They stay until Friend_Image_SetUP
            ' repaints the button, for example through mode "R" or an image-button click.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"    '再表示
                Call Friend_Image_SetUP()

            ' Goes through the image button's click handler, so the check toggle and the mirroring
            ' into dtFolder_Data_Dmy happen exactly as for a user click.
            Case "P"
                Friend_Index_Image_Button.PerformClick()

            ' Opens the same right-click menu as a right mouse press on the text button.
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()

            ' Marks the row open and then runs the normal click path. That path launches the entry
            ' and, except for folders, requests the index to close.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()

            ' Closes and disposes this instance. After this the instance cannot be shown again, so
            ' a new form object is needed to show the entry.
            Case "T"
                Me.Close()
                Me.Dispose()

            ' "Q" does nothing, and neither does any letter not listed here.
            Case "Q"

        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds fonts, text, colours and the image-button picture from the current dtIndex row.
    ''' Text and colours are set only for statuses "A", "D" and "H". Any other status leaves the
    ''' buttons as they were.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim dcImage As Integer
        Dim dcButton_Font As Font
        Dim dcImage_Font As Font
        Dim dcIndex_Status As Char
        Dim dcColor_Mode As Char

        dcButton_Font = Friend_Index_Button.Font
        dcImage_Font = Friend_Index_Image_Button.Font
        ' dtOption_Select_25 selects the text-button size: 0 gives 9, 1 gives 9.5 and 2 gives 10
        ' points, all bold. Any other value is written back as 0 in the shared option and drawn at
        ' 9 points, so later calls also see 0.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(dcButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(dcButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(dcButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(dcButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(dcImage_Font.FontFamily, 7.25)
        ' The replaced fonts are disposed only when they are neither the form's own Font, which
        ' controls share by inheritance, nor still assigned to the button. On the first call the
        ' inherited form font is skipped this way.
        If dcButton_Font IsNot Me.Font AndAlso dcButton_Font IsNot Friend_Index_Button.Font Then dcButton_Font.Dispose()
        If dcImage_Font IsNot Me.Font AndAlso dcImage_Font IsNot Friend_Index_Image_Button.Font Then dcImage_Font.Dispose()

        ' The text depends on Index_Type. "F" shows Button_01 alone. "S" shows Button_01 and
        ' Button_02, plus Button_04 when Fuka_Line is "Y". "M" and "L" add Button_03 when
        ' Comment_Line is "Y", then Button_04 when Fuka_Line is "Y". For example, an "M" row with
        ' both flags "Y" gets four lines in the order 01, 02, 03, 04. Other types keep the
        ' previous text.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
                dcIndex_Status = dtIndex(pvIndex_Entry - 1).Status
                Select Case dcIndex_Status
                    Case "A"
                        dcColor_Mode = dtIndex(pvIndex_Entry - 1).Color_Mode
                        ' Colour_Mode "N" takes the global option colours, picked by the row's ID:
                        ' folder, shortcut, or file for anything else. "S" builds ARGB colours
                        ' from the row's own channel fields. Any other Colour_Mode leaves the
                        ' colours unchanged.
                        Select Case dcColor_Mode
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
                                ' Color.FromArgb throws if any channel is outside 0 to 255, so the
                                ' stored channel numbers must stay in that range.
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
                ' Image_Number is 1-based, and it indexes the icon table named by Image_ID.
                dcImage = dtIndex(pvIndex_Entry - 1).Image_Number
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
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(dcImage - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(dcImage - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(dcImage - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(dcImage - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' The text button's click only forwards to the launch routine, so mode "E" can reach the same
    ''' code through PerformClick.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Launches the row according to its Status and ID, records the path in the access history
    ''' after a successful start, and finally asks the main form to close the index.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' A folder is opened by filling the drop globals and calling the main
                        ' form's drag-and-drop routine, as if the path had been dropped. The Exit
                        ' Sub further down skips the close request, so the index stays open after
                        ' a folder jump.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1

                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_Access_History.Friend_Module_History_Data_Update()

                        Exit Sub

                    Case "L"

                        Try
                            ' A shortcut is opened by passing its path to the shell. History is
                            ' updated only if Process.Start does not throw. A failure shows a
                            ' short message placed 100 pixels right of this form.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_Access_History.Friend_Module_History_Data_Update()

                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                          "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For a file row whose icon came from dtParg_Icon ("P"), the same
                        ' Image_Number selects the program in that table. That program is started
                        ' with the file path in quotes so paths with spaces stay one argument.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                                  "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Other file rows are handed to Explorer with the path as its
                                    ' argument.
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                                  "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry is not launched, only reported. The close request below still runs.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                              "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached on every path except the folder jump, including failed starts and statuses other
        ' than A, H and D.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles the row's Check between "C" and a space. It copies the value into dtFolder_Data_Dmy
    ''' at the row's 1-based Folder_Entry so the folder list agrees with the index, then redraws to
    ''' show or hide the check image.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim dcFolder_Entry As Integer

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        dcFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(dcFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' A right press on the image button is passed to the main form's menu routine instead of being
    ''' handled here.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub

    ''' <summary>
    ''' Builds a context menu for the row's folder-list item and shows it modally through shared
    ''' globals. It maps the chosen row to a request word in dtFile_Call_Reqest and then carries out
    ''' that request.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim dcProcessStartInfo As New ProcessStartInfo
        ' Clearing the request means an unmatched choice in the file menu, or an item ID other
        ' than "P" or "F", ends with "" and nothing runs below.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The menu is chosen by the ID of the dtFolder_Data_Dmy item, not by the dtIndex row: "P"
        ' gets the folder menu and "F" gets the file menu.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            Case "P"
                ' The cooperation setting is read from the registry first. When
                ' drCooperation_Entry is positive, 8 menu rows are offered, including paste.
                ' Otherwise only 7 are offered and the last row is hidden.
                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Cooperation_Input()
                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
                    dtLeft_Form_Req_Menu_Entry = 7
                End If
                dtLeft_Form_Title = "インデックス右クリックメニュー"
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる" & "　"
                dtLeft_Form_Menu(1) = "・新たなファィラーで開く" & "　"
                dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く" & "　"
                dtLeft_Form_Menu(3) = "・フォルダの削除" & "　"
                dtLeft_Form_Menu(4) = "・フォルダのコピー" & "　"
                dtLeft_Form_Menu(5) = "・フォルダのリネーム" & "　"
                dtLeft_Form_Menu(6) = "・フォルダの切り取り" & "　"
                dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け" & "　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Call Friend_Left_Menu_Form.ShowDialog()

                ' "Skip" is the default so that selections 0 and 1 match nothing in the execution
                ' step below.
                dtFile_Call_Reqest = "Skip"

                ' Selection numbers run one above the dtLeft_Form_Menu index they pair with. For
                ' example, row 3 (folder delete) returns 4 and becomes "Delete", and row 7 (paste)
                ' returns 8 and becomes "Paste".
                Select Case dtLeft_Form_Select
                    Case 0
                        '本メニューを閉じる
                    Case 1
                        '本メニューを閉じる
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
                ' The file menu has 5 rows. Selections 2 to 5 map to Delete, Copy, ReName and Cut,
                ' and 0 or 1 leave the request empty.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる" & "　"
                dtLeft_Form_Menu(1) = "・ファイルの削除" & "　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー" & "　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム" & "　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り" & "　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Call Friend_Left_Menu_Form.ShowDialog()

                Select Case dtLeft_Form_Select
                    Case 0
                        '本メニューを閉じる
                    Case 1
                        '本メニューを閉じる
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
                ' The folder path is saved to the registry before a second copy of the program is
                ' started from the home directory with the arguments "2 REG". That way the value
                ' is already stored when the new process starts.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()

                dcProcessStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                dcProcessStartInfo.Arguments = "2 REG"   'インデックスを付与して表示
                Try
                    Process.Start(dcProcessStartInfo)

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                  "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            ' Uses the dtIndex row's Path rather than the folder-list item's path.
            Case "Goto Filer"       'エクスプローラーの場合には、引数でフォルダー名指定のためここに入る
                Try
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                  "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The rename dialog receives the index geometry to place itself over this
                        ' entry. An empty dtFile_ReName_File_Name means no new name was given, so
                        ' the routine leaves before the file-access dialog.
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
                        ' Paste targets the path of the folder-list item that was right-clicked.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select


                ' The file-access dialog carries out the request held in the globals. A
                ' dtFile_IO_Status of "N" afterwards triggers the completion message, which
                ' includes the request label.
                Call Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbNewLine &
                                        "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy and Cut skip the refresh. After the other requests, the main form reloads
                ' dtFolder_Call_Path through the same synthetic drop that the folder click uses.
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
