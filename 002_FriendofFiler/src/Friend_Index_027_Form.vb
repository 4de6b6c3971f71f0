''' <summary>
''' Shows one entry of the shared dtIndex array as a small window with a caption button and an icon
''' button, using the 1-based entry number and a one-letter mode that callers leave in
''' dtIndex_Form_027_Entry and dtIndex_Form_027_Mode. Load and Friend_Index_027_Control both copy
''' those globals, move the window to the geometry stored in the entry, and act on the mode letter.
''' Friend_Image_SetUP turns the entry's status, type, colour and image fields into caption text,
''' colours, fonts and an icon. A left click on the caption runs the entry: it hands a folder to the
''' main filer, starts a shortcut, or opens a file. A click on the icon toggles a check flag that is
''' mirrored into dtFolder_Data_Dmy, and a right click opens a menu form whose choice drives file
''' operations through shared globals.
''' </summary>
Public Class Friend_Index_027_Form
    ''' <summary>
    ''' 1-based entry number into dtIndex, so every access subtracts one; entry 3 reads dtIndex(2).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command copied from dtIndex_Form_027_Mode; Load handles only C and O, while
    ''' Friend_Index_027_Control handles the wider set.
    ''' </summary>
    Dim pvIndex_Mode As Char

    Private Sub Friend_Index_027_Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The caller must set both globals before the form loads. They are copied into fields, so
        ' later changes to the globals have no effect until Friend_Index_027_Control copies them
        ' again.
        Me.pvIndex_Entry = dtIndex_Form_027_Entry
        Me.pvIndex_Mode = dtIndex_Form_027_Mode

        'フォントと色の設定
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        Me.Top = dtIndex(Me.pvIndex_Entry - 1).Top            'オーナーフォームの位置
        Me.Left = dtIndex(Me.pvIndex_Entry - 1).Left            'オーナーフォームの位置
        Me.Width = dtIndex(Me.pvIndex_Entry - 1).Width        'オーナーフォームの位置
        Me.Height = dtIndex(Me.pvIndex_Entry - 1).Height      'オーナーフォームの位置
        Me.Text = "Friend_of_Filer_Index_027(" & dtProgram_Process_ID & ")"

        ' Must run after pvIndex_Entry is set because it reads dtIndex(pvIndex_Entry - 1); the
        ' full stored width is still in place at this point.
        Call Friend_Image_SetUP()

        ' C shrinks the window to a 24-pixel strip and O keeps the stored width; both write the
        ' letter back into the entry's Mode. Any other letter changes neither the width nor the
        ' entry.
        Select Case Me.pvIndex_Mode
            Case "C"    'Close
                Me.Width = 24
                dtIndex(Me.pvIndex_Entry - 1).Mode = "C"
            Case "O"    'Opne
                dtIndex(Me.pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub

    ''' <summary>
    ''' Called by other forms after they set the two globals. Geometry is reapplied before the
    ''' command runs, so a window collapsed by Load returns to its stored width whatever letter
    ''' arrives.
    ''' </summary>
    Public Sub Friend_Index_027_Control()

        Me.pvIndex_Entry = dtIndex_Form_027_Entry
        Me.pvIndex_Mode = dtIndex_Form_027_Mode
        Me.Top = dtIndex(Me.pvIndex_Entry - 1).Top            'オーナーフォームの位置
        Me.Left = dtIndex(Me.pvIndex_Entry - 1).Left            'オーナーフォームの位置
        Me.Width = dtIndex(Me.pvIndex_Entry - 1).Width        'オーナーフォームの位置
        Me.Height = dtIndex(Me.pvIndex_Entry - 1).Height      'オーナーフォームの位置

        ' O marks the entry open, S applies the select colours, R rebuilds text, colours and icon,
        ' P and E simulate clicks, G opens the right-click menu, T closes the window, and Q or an
        ' unknown letter only repositions it.
        Select Case Me.pvIndex_Mode
            Case "O"    'Open  Indexの高さを変える
                Me.Width = dtIndex(Me.pvIndex_Entry - 1).Width
                dtIndex(Me.pvIndex_Entry - 1).Mode = "O"
            Case "S"    'Select
                ' These select colours stay until an R command or a new Load runs
                ' Friend_Image_SetUP again.
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"    'Reload
                Call Friend_Image_SetUP()
            Case "P"    'Push 
                ' PerformClick goes through Friend_Index_Image_Button_Click, so the check flag
                ' toggles exactly as it does for a mouse click.
                Me.Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()

            Case "E"    'Index Up Down Post Request
                ' The entry is marked open before the simulated click so that the action it
                ' triggers sees the open state.
                dtIndex(Me.pvIndex_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            Case "T"
                Me.Close()
                Me.Dispose()
            Case "Q"    'Index Up Down Move Request
        End Select

    End Sub

    ''' <summary>
    ''' Builds the caption, fonts, colours and icon from the entry record. It is called from Load,
    ''' from command R and after each check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pvImage_Number As Integer

        Dim pvFont_B As Font
        Dim pvFont_I As Font

        pvFont_B = Me.Friend_Index_Button.Font
        pvFont_I = Me.Friend_Index_Image_Button.Font

        ' dtOption_Select_25 chooses the caption size: 0 gives 9pt, 1 gives 9.5pt and 2 gives 10pt
        ' bold. Any other value is written back as 0, so later readers of the global also see the
        ' corrected value.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(pvFont_B.FontFamily, 9, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New Font(pvFont_B.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New Font(pvFont_B.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(pvFont_B.FontFamily, 9, FontStyle.Bold)
        End Select

        Me.Friend_Index_Image_Button.Font = New Font(pvFont_I.FontFamily, 7.25)
        ' The old font objects are disposed only when they are neither the form's own Font nor the
        ' one just assigned, so a font shared with the form is never disposed while still in use.
        If pvFont_B IsNot Me.Font AndAlso pvFont_B IsNot Me.Friend_Index_Button.Font Then pvFont_B.Dispose()
        If pvFont_I IsNot Me.Font AndAlso pvFont_I IsNot Me.Friend_Index_Image_Button.Font Then pvFont_I.Dispose()

        ' Only statuses A, D and H get text and colour. Any other status returns here before the
        ' icon code, leaving the previous caption, colours and image unchanged.
        Select Case dtIndex(Me.pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                ' Index_Type sets the caption lines. F has one line, S has Button_01 and
                ' Button_02, and M or L have those two lines plus optional lines. For example, M
                ' with both flags set to Y gives Button_01, Button_02, Button_03 and Button_04 on
                ' four CrLf-separated lines.
                Select Case dtIndex(Me.pvIndex_Entry - 1).Index_Type
                    Case "F"    'oldフォルダのForme
                        Me.Friend_Index_Button.Text = dtIndex(Me.pvIndex_Entry - 1).Button_01
                    Case "S"    'ショートカットのForm
                        Me.Friend_Index_Button.Text = dtIndex(Me.pvIndex_Entry - 1).Button_01 & ControlChars.CrLf & dtIndex(Me.pvIndex_Entry - 1).Button_02
                        ' The outer test skips N and the inner test requires Y, so only the exact
                        ' value Y appends a line; any other value adds nothing.
                        Select Case dtIndex(Me.pvIndex_Entry - 1).Fuka_Line
                            Case <> "N"
                                If dtIndex(Me.pvIndex_Entry - 1).Fuka_Line = "Y" Then
                                    Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & ControlChars.CrLf & dtIndex(Me.pvIndex_Entry - 1).Button_04
                                End If
                        End Select
                    Case "M", "L"    'フォルダのForme
                        Me.Friend_Index_Button.Text = dtIndex(Me.pvIndex_Entry - 1).Button_01 & ControlChars.CrLf & dtIndex(Me.pvIndex_Entry - 1).Button_02

                        ' For M and L the Button_03 line is always placed before the Button_04
                        ' line when both are present.
                        Select Case dtIndex(Me.pvIndex_Entry - 1).Comment_Line
                            Case <> "N"
                                If dtIndex(Me.pvIndex_Entry - 1).Comment_Line = "Y" Then
                                    Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & ControlChars.CrLf & dtIndex(Me.pvIndex_Entry - 1).Button_03
                                End If
                        End Select
                        Select Case dtIndex(Me.pvIndex_Entry - 1).Fuka_Line
                            Case <> "N"
                                If dtIndex(Me.pvIndex_Entry - 1).Fuka_Line = "Y" Then
                                    Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & ControlChars.CrLf & dtIndex(Me.pvIndex_Entry - 1).Button_04
                                End If
                        End Select
                End Select
                Select Case dtIndex(Me.pvIndex_Entry - 1).Status
                    Case "A"
                        ' Color_Mode N takes the option colours chosen by ID, and S takes
                        ' per-entry ARGB values. Any other Color_Mode leaves the colours the
                        ' button already had.
                        Select Case dtIndex(Me.pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(Me.pvIndex_Entry - 1).ID
                                    ' ID F uses the folder colours, L uses the shortcut colours,
                                    ' and every other ID falls back to the file colours.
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
                                ' Color.FromArgb throws ArgumentException if any stored component
                                ' is outside the range 0 to 255.
                                Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(Me.pvIndex_Entry - 1).Colro_B_A_No, dtIndex(Me.pvIndex_Entry - 1).Colro_B_R_No, dtIndex(Me.pvIndex_Entry - 1).Colro_B_G_No, dtIndex(Me.pvIndex_Entry - 1).Colro_B_B_No)
                                Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(Me.pvIndex_Entry - 1).Colro_F_A_No, dtIndex(Me.pvIndex_Entry - 1).Colro_F_R_No, dtIndex(Me.pvIndex_Entry - 1).Colro_F_G_No, dtIndex(Me.pvIndex_Entry - 1).Colro_F_B_No)

                        End Select
                    Case "H"
                        Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "D"
                        Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                    Case Else
                        'ver22 ERRカラー削除
                        Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                End Select
            Case Else
                Exit Sub
        End Select

        ' 1-based index into whichever icon table Image_ID selects below; a value of 1 reads
        ' element 0.
        pvImage_Number = dtIndex(Me.pvIndex_Entry - 1).Image_Number

        '-------------------------------------------------------------------
        '　Check付き
        '-------------------------------------------------------------------
        Select Case dtIndex(Me.pvIndex_Entry - 1).Check
            ' A checked entry always shows image 9 from the main form's ImageList and returns
            ' early, so the check mark overrides the deleted icon and the custom icons.
            Case "C"
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                Exit Sub
        End Select

        '-------------------------------------------------------------------
        '　Check無し
        '-------------------------------------------------------------------
        Select Case dtIndex(Me.pvIndex_Entry - 1).Status
            ' Deleted entries show image 7 whatever their Image_ID.
            Case "D"
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
            Case Else
                '...オリジナル
                Select Case dtIndex(Me.pvIndex_Entry - 1).Image_ID
                    Case "A"
                        '...ABC用等オリジナル
                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_Number - 1).Image
                    Case "F"
                        '...Folder用アイコン
                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvImage_Number - 1).Image
                    Case "I"
                        '...ユぜファイル
                        Me.Friend_Index_Image_Button.BackgroundImage = dtImage(pvImage_Number - 1).Image
                    Case "P"
                        '...パーソナルアイコン
                        Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvImage_Number - 1).Image
                    Case Else
                        '...何もしない
                        Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Delegates to a named procedure so that command E's PerformClick and a real click run the
    ''' same action.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As System.Object, e As System.EventArgs) Handles Friend_Index_Button.Click

        '--------------------------------------------------------------------------
        '   IndexのBUTTONへのクイックをした時はOpen CLose変数を無視して実行
        '--------------------------------------------------------------------------
        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' First gates on status: A and H continue, D shows a message and sends the close request, and
    ''' every other status only sends the close request. The ID then picks the action, and every
    ''' path calls Friend_Public_Sub_Index_Close_Reqest except branch F, which returns without it.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        '------------------------------------------------------------------------
        '   保留中のフォルダ、ファイル情報は右クリックメニューを開くだけ
        '------------------------------------------------------------------------

        Select Case dtIndex(Me.pvIndex_Entry - 1).Status
            Case "A", "H"
            Case "D"
                ' Friend_Short_Msg_Control reads its position, width and text from these globals,
                ' so all four must be set before the call.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
                Exit Sub
            Case Else
                Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
                Exit Sub
        End Select

        Select Case dtIndex(Me.pvIndex_Entry - 1).ID
            ' The folder is handed to the main filer by filling the drop globals (status N, mode
            ' P, entry 1) and calling its drag-drop procedure, as though the path had been dropped
            ' there.
            Case "F"
                dtDrop_Index_Status = "N"
                dtDrop_Index_Mode = "P"
                dtDrop_Index_Path = dtIndex(Me.pvIndex_Entry - 1).Path
                dtDrop_Index_Entry = 1
                Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                dtHistory_Add_Path = dtIndex(Me.pvIndex_Entry - 1).Path
                Friend_Module_History_Data_Update()
                Exit Sub

            Case "L"
                '--- ver=20 shcatの実行
                Try
                    ' The shell opens the path with its associated handler. The history update
                    ' sits inside the Try, so a path is recorded only when Process.Start does not
                    ' throw.
                    Process.Start(dtIndex(Me.pvIndex_Entry - 1).Path)
                    dtHistory_Add_Path = dtIndex(Me.pvIndex_Entry - 1).Path
                    Friend_Module_History_Data_Update()

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                                  "登録されたショートカットにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "D"
                Select Case dtIndex(Me.pvIndex_Entry - 1).Image_ID
                    Case "P"
                        ' For a P image, Image_Number also indexes dtParg_Icon, whose Path is
                        ' started with the entry path as its argument. The added quotes keep a
                        ' path with spaces, such as C:\My Docs\a.txt, together as one argument.
                        dtParg_Icon_Entry = dtIndex(Me.pvIndex_Entry - 1).Image_Number
                        Try
                            Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(Me.pvIndex_Entry - 1).Path & """")
                            dtHistory_Add_Path = dtIndex(Me.pvIndex_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                                          "登録されたファイルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
                        Exit Sub
                End Select
                Try
                    ' Any other image type opens the path through Explorer, with the same history
                    ' and error handling.
                    Process.Start("EXPLORER.EXE", dtIndex(Me.pvIndex_Entry - 1).Path)
                    dtHistory_Add_Path = dtIndex(Me.pvIndex_Entry - 1).Path
                    Friend_Module_History_Data_Update()
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                                  "登録されたファイルにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case Else
        End Select

        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    Private Sub Friend_Index_Image_Button_Click(sender As System.Object, e As System.EventArgs) Handles Friend_Index_Image_Button.Click

        ' Toggles between C and a single space; any value other than C becomes C.
        If dtIndex(Me.pvIndex_Entry - 1).Check = "C" Then
            dtIndex(Me.pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(Me.pvIndex_Entry - 1).Check = "C"
        End If
        Dim pvFolder_Entry As Integer
        pvFolder_Entry = dtIndex(Me.pvIndex_Entry - 1).Folder_Entry
        ' Folder_Entry is a 1-based link to the folder-data record, so the folder listing sees the
        ' same check state. The icon is then redrawn to show the new state.
        dtFolder_Data_Dmy(pvFolder_Entry - 1).Check = dtIndex(Me.pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()

    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(
         sender As Object,
         e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        '右クリック位置の表示
        If e.Button = MouseButtons.Right Then
            ' A right click on the icon calls the main form's procedure rather than this form's
            ' own menu.
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If

    End Sub

    Private Sub Friend_Index_Button_MouseDown(
         sender As Object,
         e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        '右クリック位置の表示
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If

    End Sub

    ''' <summary>
    ''' Clears the request, reads the linked folder-data record, fills the menu globals according to
    ''' that record's ID, shows Friend_Left_Menu_Form modally, turns the selection into a request
    ''' string and then carries it out.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim Ps As System.Diagnostics.ProcessStartInfo =
        New System.Diagnostics.ProcessStartInfo()

        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(Me.pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "P"
                ' The registry read sets drCooperation_Entry. A value above zero shows eight menu
                ' lines, including paste at slot 7; otherwise seven lines are shown.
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
                Friend_Left_Menu_Form.ShowDialog()
                ' Skip is set before the mapping so that a selection with no match leads to no
                ' action below.
                dtFile_Call_Reqest = "Skip"
                ' dtLeft_Form_Select counts menu lines from 1, so selection 2 means
                ' dtLeft_Form_Menu(1); selections 0 and 1 keep Skip.
                Select Case dtLeft_Form_Select
                    Case 0, 1
                    Case 2 : dtFile_Call_Reqest = "New Filer"
                    Case 3 : dtFile_Call_Reqest = "Goto Filer"
                    Case 4 : dtFile_Call_Reqest = "Delete" : dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5 : dtFile_Call_Reqest = "Copy" : dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6 : dtFile_Call_Reqest = "ReName" : dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7 : dtFile_Call_Reqest = "Cut" : dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8 : dtFile_Call_Reqest = "Paste" : dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select
            ' No title is set on this branch, so dtLeft_Form_Title keeps its previous value.
            ' Selections 0 and 1 leave the request empty, and nothing is done below.
            Case "F"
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
                    Case 2 : dtFile_Call_Reqest = "Delete" : dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3 : dtFile_Call_Reqest = "Copy" : dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4 : dtFile_Call_Reqest = "ReName" : dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5 : dtFile_Call_Reqest = "Cut" : dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 0, 1
                End Select
        End Select

        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved to the registry first, then another copy of the program
                ' is started from dcProgram_Home_Dir with the arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                Ps.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                Ps.Arguments = "2 REG"
                Try
                    Process.Start(Ps)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    ' Goto Filer opens the path stored in the index entry, not the one in the
                    ' folder-data record.
                    Process.Start("EXPLORER.EXE", dtIndex(Me.pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"

                Select Case dtFile_Call_Reqest
                    Case "ReName"   'リネーム処理
                        ' The rename form takes its position from the entry's geometry. An empty
                        ' dtFile_ReName_File_Name afterwards means nothing was entered, and the
                        ' procedure returns before any file access.
                        dtFile_ReName_Index_Top = dtIndex(Me.pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(Me.pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(Me.pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(Me.pvIndex_Entry - 1).Height
                        Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case "Paste"    'ペーストの場合はコピー不要（AutoZZZフォルダへコピー済）　でPasteの呼び出し元を決定
                        ' Paste records the linked folder as its destination directory.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                    Case Else

                End Select

                ' The file operation runs inside the modal access form. A dtFile_IO_Status of N
                ' after it closes produces a completion message that includes the operation label.
                Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & ControlChars.CrLf & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy and Cut request no refresh. Delete, ReName and Paste pass
                ' dtFolder_Call_Path to the main filer through the same drop globals used by the
                ' folder click.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                        'Doing Nothing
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
