''' <summary>
''' Shows one index tab as a small window: it takes an entry number and a mode letter from shared
''' globals, sizes itself from that dtIndex record, and paints a text button and an image button
''' from the record's status, type, color and image fields. Friend_Index_006_Control is the entry
''' point callers use after setting dtIndex_Form_006_Entry and dtIndex_Form_006_Mode; it repositions
''' the form, then recolors, repaints, simulates a click, opens the right-click menu or closes,
''' depending on the letter. A left click on the text button launches the entry's target, records
''' history and asks the main form to close indexes. A click on the image toggles a check flag that
''' is mirrored into dtFolder_Data_Dmy. A right click opens a menu through Friend_Left_Menu_Form
''' whose choice drives file operations in Friend_File_Access_Form, with all data passed through
''' module-level globals that must be set before each call.
''' </summary>
Public Class Friend_Index_006_Form
    ''' <summary>
    ''' 1-based entry number into dtIndex. Every access subtracts 1, so 0 or a number past the end
    ''' of the table throws.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from the global. Load acts only on C and O; Control acts on more letters.
    ''' </summary>
    Dim pvIndex_Mode As Char

    Private Sub Friend_Index_006_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Parameters arrive only through these globals, so they must be set before the form is
        ' shown. The local copies keep later click handlers on this entry even after the globals
        ' are reused for another index.
        pvIndex_Entry = dtIndex_Form_006_Entry  'パラメータのポインター（インデックスエントリ）
        pvIndex_Mode = dtIndex_Form_006_Mode    'パラメータのポインター（インデックスモード）
        Me.ForeColor = dtOption_Color_Form_Font '初期処理　－色の設定－
        Me.BackColor = dtOption_Color_Form_Color
        ' Geometry is taken from the index record, so the window appears where the index layout
        ' placed this entry.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top     '初期処理　－インデックス位置の設定－
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The title has the process ID appended in parentheses, e.g.
        ' "Friend_of_Filer_Index_006(1234)".
        Me.Text = "Friend_of_Filer_Index_006" & "(" & dtProgram_Process_ID & ")"
        ' Painting runs after sizing. For closed mode the width is then cut to 24 pixels, but the
        ' record's own Width is left intact, so a later "O" in Control can restore the full width
        ' from it.
        Friend_Image_SetUP()
        ' The mode is written back into the record so other code can read whether this tab is open
        ' or closed. Any other letter leaves the record's mode unchanged.
        Select Case pvIndex_Mode
            Case "C"    'クロースモードの場合
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"    'オープンモードの場合
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Re-reads both globals on every call, so the same form instance can be retargeted to another
    ''' entry. Position and size are reset from the record before the mode action runs.
    ''' </summary>
    Public Sub Friend_Index_006_Control()
        pvIndex_Entry = dtIndex_Form_006_Entry         'パラメータのポインター（インデックスエントリ）
        pvIndex_Mode = dtIndex_Form_006_Mode           'パラメータのポインター（インデックスモード）
        Me.Top = dtIndex(pvIndex_Entry - 1).Top        'インデックス位置の設定
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Select Case pvIndex_Mode
            Case "O"    'オープンモードの場合
                ' O restores the full width from the record, undoing the 24-pixel closed width,
                ' and marks the record open.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"    '選択オープンモードの場合
                ' S only recolors the text button with the selection colors. The next
                ' Friend_Image_SetUP call (mode R or an image click) puts the status colors back.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back    '色情報への設定
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"    'ターゲットリングの場合
                Friend_Image_SetUP()
            Case "P"    'オープン（プレス実行）の場合
                ' P simulates an image click, which toggles the check flag and repaints.
                Friend_Index_Image_Button.PerformClick()
            Case "G"    'インデックスオープンモードの場合
                ' G opens the same menu as a right mouse press on the text button.
                Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"    'リターンターゲットリングの場合
                ' E forces the record to O before clicking the text button. That runs the launch
                ' action, which ends by sending a close request to the main form.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"    'Windowsを閉じるの場合
                ' T closes the window and releases its resources.
                Me.Close()
                Me.Dispose()
            ' Q and unknown letters do nothing beyond the repositioning above.
            Case "Q"    'プログラムの終了
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds fonts, text, colors and image from the record in that order. It is called from
    ''' Load, from mode R and after every image click. A status other than A, D or H exits after the
    ''' fonts, leaving the previous text, colors and image in place.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim iPntNo As Integer               '使用するイメージNo

        ' The current fonts are captured so they can be disposed once they are replaced.
        Dim btnFont_01 As Font = Friend_Index_Button.Font   '文字フォントの指定
        Dim btnFont_02 As Font = Friend_Index_Image_Button.Font
        ' Text size comes from dtOption_Select_25: 0 gives 9.0, 1 gives 9.5 and 2 gives 10.0 bold.
        ' Any other value, e.g. 5, is reset to 0 in the global and uses 9.0.
        Select Case dtOption_Select_25      '状態ラインのＯＮ／ＯＦＦ
            Case 0
                Friend_Index_Button.Font = New Font(btnFont_01.FontFamily, 9.0, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(btnFont_01.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(btnFont_01.FontFamily, 10.0, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(btnFont_01.FontFamily, 9.0, FontStyle.Bold)
        End Select
        ' The image button always gets a regular 7.25 font in the family it already had.
        Friend_Index_Image_Button.Font = New Font(btnFont_02.FontFamily, 7.25)
        ' An old font is disposed only if it is neither the form's own font, which controls can
        ' share through inheritance, nor the newly set one. Disposing a shared font would break
        ' other controls that draw with it.
        If btnFont_01 IsNot Me.Font AndAlso btnFont_01 IsNot Friend_Index_Button.Font Then btnFont_01.Dispose()
        If btnFont_02 IsNot Me.Font AndAlso btnFont_02 IsNot Friend_Index_Image_Button.Font Then btnFont_02.Dispose()
        ' Text lines depend on Index_Type. F shows Button_01 only. S shows Button_01 and
        ' Button_02, plus Button_04 when Fuka_Line is Y. M and L also add Button_03 when
        ' Comment_Line is Y, placed before Button_04. For example, M with both flags Y gives four
        ' lines: 01, 02, 03, 04. Any other type leaves the text untouched.
        Select Case dtIndex(pvIndex_Entry - 1).Status           'インデックスのスターテス
            Case "A", "D", "H"                                  '有効、削除、ホールドの場合　（文字）
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                        dtIndex(pvIndex_Entry - 1).Button_02
                        ' N, or any value other than Y, adds no line.
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                             dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M", "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                         dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                             dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                                dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
            ' Statuses outside A, D and H stop here, so the colors and image keep their earlier
            ' values.
            Case Else
                Exit Sub
        End Select
        Select Case dtIndex(pvIndex_Entry - 1).Status           'インデックスのカラーの設定
            Case "A"
                ' Status A with Color_Mode N takes theme colors by ID: F for folders, L for
                ' shortcuts, and anything else gets file colors. S builds per-entry ARGB colors.
                ' Any other Color_Mode leaves the colors as they were.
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
                        ' Color.FromArgb throws ArgumentException if any of the stored components
                        ' is outside 0 to 255.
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
        ' Image_Number is 1-based into the icon table chosen by Image_ID, so 0 would index -1 and
        ' throw.
        iPntNo = dtIndex(pvIndex_Entry - 1).Image_Number        'インデックスイメージの設定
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
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(iPntNo - 1).Image
                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(iPntNo - 1).Image
                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = dtImage(iPntNo - 1).Image
                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(iPntNo - 1).Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Left clicks are routed to the launch routine; right presses are handled separately in
    ''' MouseDown.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Friend_Index_Button_Click_Proc_Menu()   'サブルーチン（インデックスモードの実施）
    End Sub

    ''' <summary>
    ''' Statuses A and H both launch by ID; D only shows a warning; other statuses do nothing. Every
    ''' path ends with the close request at the bottom except the folder branch, which returns
    ''' first.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' A folder is loaded into the main filer by filling the drop globals as if
                        ' the path had been dropped there: status N, mode P, entry 1. The
                        ' drag-drop handler is then called and the path is recorded in history.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()                  'パブリック４（エクスプローラードロップパス取り込み）
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        ' Returning here skips the close request at the end of this routine for
                        ' folders.
                        Exit Sub
                    Case "L"
                        Try
                            ' Passing the bare path lets the shell open the target by its
                            ' association. History is recorded only if the start does not throw.
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' The failure notice is placed at this form's top, 100 pixels to the
                            ' right, with a width of 350.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For ID D with Image_ID P, the icon table entry supplies a program path.
                        ' That program is started with the entry path as its argument, and
                        ' dtParg_Icon_Entry is also set globally.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The path is wrapped in double quotes so that spaces inside
                                    ' it do not split it into several arguments.
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Without a program icon, the file is handed to Explorer as a
                                    ' quoted argument.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry only produces a narrower 300-wide warning; nothing is launched.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case Else
        End Select
        ' Sent to the main form after launch attempts, warnings and unhandled statuses alike.
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' Toggles between C and a single space; any other value, e.g. an empty string, becomes C.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        ' Folder_Entry is the 1-based row in dtFolder_Data_Dmy. Copying the flag there keeps the
        ' folder list and the index in step, and the repaint then shows or hides the check image.
        dtFolder_Data_Dmy(dtIndex(pvIndex_Entry - 1).Folder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' Only a right press acts here, calling the main form's check routine; left clicks go to the
    ''' Click handler above.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()        'パブリック６（チェックを付ける）
        End Select
    End Sub

    ''' <summary>
    ''' A right press opens the file-operation menu; other buttons are left to the Click event.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                Friend_Index_Button_MouseDown_Sub_Proc()                                    '右クリックの時は、フォルダックリックに移行）
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Builds a menu for a folder (ID P) or file (ID F), shows it modally and maps the choice to a
    ''' request string. It then carries out that request with the dialogs and the main form.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim PI As New System.Diagnostics.ProcessStartInfo

        ' The request is cleared first, so an unknown ID or an unmatched choice falls through to
        ' Case Else below and runs nothing.
        dtFile_Call_Reqest = ""
        ' The folder row is found through the index's 1-based Folder_Entry; its ID selects the
        ' menu and its File_Name is stored for a rename.
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry      'フォルダの情報をファイラーインデックスから取り出す
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            Case "P"                                                                    'フォルダへの処理
                ' Reads the cooperation setting from the registry. A positive drCooperation_Entry
                ' sets the item count to 8, otherwise 7; the eighth item defined below is the
                ' paste entry.
                Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Cooperation_Input()
                If drCooperation_Entry > 0 Then                                       'レジストリ情報の協力関係の処理（協力関係がある場合）
                    dtLeft_Form_Req_Menu_Entry = 8
                Else                                                                        '協力関係がない場合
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
                ' The menu opens at this form's top, 250 pixels to the right.
                dtLeft_Form_Req_Top = Me.Top                                          '呼び出し左メニューの座標をセットアップする
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                ' For folders the request defaults to Skip, so choices 0 and 1 run nothing. A
                ' choice of n maps to menu item n-1: picking item 1, "open in a new filer",
                ' returns 2 and sets "New Filer".
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case 0                                                              '左メニューがスキップの場合
                    Case 1
                    Case 2                                                              '新しいファイラーを開く依頼
                        dtFile_Call_Reqest = "New Filer"
                    Case 3                                                              'フォルダに遷移を開く依頼
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4                                                              'フォルダの削除依頼
                        dtFile_Call_Reqest = "Delete"
                        ' This text is appended to the success notice after the file access form
                        ' completes.
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5                                                              'フォルダのコピー依頼
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6                                                              'フォルダのリネーム依頼
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7                                                              'フォルダの切り取り依頼
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8                                                              'フォルダの貼り付け依頼
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                    Case Else
                End Select
            Case "F"                                                                    'ファイルへの処理
                ' The file menu has 5 items and no New Filer or Goto entries. Choices 0 and 1
                ' leave the request empty, so nothing runs.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top                                          '呼び出し左メニューの座標をセットアップする
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                Select Case dtLeft_Form_Select
                    Case 2                                                              'ファイルの削除依頼
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3                                                              'ファイルのコピー依頼
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4                                                              'ファイルのリネーム依頼
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5                                                              'ファイルの切り取り依頼
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 0, 1
                End Select
            Case Else
        End Select
        Select Case dtFile_Call_Reqest
            Case "New Filer"        '左クリックメニューからのリクエスト
                ' The folder path is not put in the argument string. It is stored in
                ' dtOption_Folder_02 and saved by the registry routine before the new process
                ' starts with "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()
                '新たなファイラーを開きます。
                PI.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                PI.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(PI)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    ' Opens the index record's path in Explorer, not the path from the folder row.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & dtIndex(pvIndex_Entry - 1).Path & """")
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The rename dialog is placed over this index's geometry. An empty
                        ' dtFile_ReName_File_Name afterwards means no name was given, so the
                        ' request is marked SKIP and the routine exits before any file access.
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
                        ' A paste targets the folder row's path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path    '貼り付けフォルダの設定
                    Case Else
                End Select
                ' The file access form reads the request globals and performs the operation. A
                ' dtFile_IO_Status of N afterwards triggers the success notice.
                Friend_File_Access_Form.ShowDialog()        'ファイルアクセスフォームを開く
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Delete, ReName and Paste then reload dtFolder_Call_Path into the main filer
                ' through the drop routine; Copy and Cut skip that reload.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()                  'パブリック４（エクスプローラードロップパス取り込み）
                End Select
            Case Else
        End Select
    End Sub

End Class
