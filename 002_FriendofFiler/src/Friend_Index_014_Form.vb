''' <summary>
''' Shows one index entry as a small form with a text button and an image button, taking position,
''' size, text, colors and image from the shared dtIndex array at slot dtIndex_Form_014_Entry - 1.
''' The caller sets dtIndex_Form_014_Entry and dtIndex_Form_014_Mode before loading the form or
''' calling Friend_Index_014_Control. That method copies both into private fields and then acts on
''' the mode letter. Friend_Image_SetUP rebuilds fonts, text, colors and image from the entry and is
''' rerun after each change. A left click on the text button opens or runs the entry's target, a
''' click on the image button toggles its check mark, and a right click offers file operations that
''' hand their work to other forms through shared globals.
''' </summary>
Public Class Friend_Index_014_Form
    ''' <summary>
    ''' One-based entry number; every dtIndex access uses pvIndex_Entry - 1, so entry 1 reads
    ''' dtIndex(0).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_014_Mode; Load acts on C and O, and
    ''' Friend_Index_014_Control acts on O, S, R, P, G, E, T and Q.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' Fonts most recently assigned by Friend_Image_SetUP, kept so the next run can dispose them
    ''' once newer fonts have replaced them.
    ''' </summary>
    Dim pvButton_Font As Font
    Dim pvImage_Font As Font
    Private Sub Friend_Index_014_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Entry and mode must already be set in the globals before the form loads; colors and
        ' geometry are applied before the contents are drawn.
        pvIndex_Entry = dtIndex_Form_014_Entry
        pvIndex_Mode = dtIndex_Form_014_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The caption includes the process ID, so index forms belonging to two running instances
        ' of the program carry different titles.
        Me.Text = "Friend_of_Filer_Index_014(" & dtProgram_Process_ID & ")"
        '  倉庫インデックスフォーム初期処理
        Call Friend_Image_SetUP()
        ' Mode C overrides the stored width with 24 pixels. C and O both write the mode back into
        ' the entry, and any other letter leaves the entry's Mode unchanged.
        Select Case pvIndex_Mode
            Case "C"                                                '  縮小イメージ表示モード
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"

            Case "O"                                                '  通常イメージ表示モード
                dtIndex(pvIndex_Entry - 1).Mode = "O"

        End Select
    End Sub
    '=====================================================================
    '       制御処理
    '=====================================================================
    Public Sub Friend_Index_014_Control()
        ' Entry and mode are re-read from the globals on every call, so one form instance can be
        ' pointed at a new entry; the stored geometry is reapplied before the mode letter is acted
        ' on.
        pvIndex_Entry = dtIndex_Form_014_Entry
        pvIndex_Mode = dtIndex_Form_014_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        '
        Select Case pvIndex_Mode
            ' Restores the stored width, undoing the 24-pixel width that mode C sets at load.
            Case "O"                '  インデックスモード移行
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' Overrides the colors set by Friend_Image_SetUP with the selection colors; they stay
            ' in place until a later R redraw.
            Case "S"                '  インデックス選択色付与
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"                '  インデックス色及びイメージ再描画
                Call Friend_Image_SetUP()

            ' PerformClick raises Click, so this toggles the entry's check mark exactly as a user
            ' click on the image would.
            Case "P"                '  インデックスイメージボタンワンクリック
                Friend_Index_Image_Button.PerformClick()

            ' Opens the same right-click menu as a right mouse press on the text button.
            Case "G"                '  右クリックサブメニュー表示
                Call Friend_Index_Button_MouseDown_Sub_Proc()

            ' Sets the entry to normal display, then runs the left-click path, which opens a
            ' folder entry or launches a file or shortcut entry.
            Case "E"                '  倉庫が最上位に移動（倉庫に初期フォーカスセット）
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            ' Closes and disposes the form, so this instance cannot be shown again afterwards.
            Case "T"                '  フォーム終了 
                Me.Close()
                MyBase.Dispose()

            ' Q does nothing beyond the geometry reset above.
            Case "Q"


        End Select
    End Sub
    '======================================================================
    '           倉庫イメージセットアップ
    '======================================================================
    Private Sub Friend_Image_SetUP()
        ' Rebuilds fonts first. Button text, colors and image are rebuilt only for entries whose
        ' Status is A, D or H. Any other status returns after the fonts, and the buttons keep
        ' their current text, colors and image.
        Dim pvEntry As Integer
        '
        '   フォントサイズの設定
        '
        Dim pvOld_Button_Font As Font = Friend_Index_Button.Font
        Dim pvOld_Image_Font As Font = Friend_Index_Image_Button.Font
        ' dtOption_Select_25 picks the text button size: 0, 1 and 2 give 9, 9.5 and 10 point bold.
        ' Any other value is reset to 0 in the shared option and gets 9 point.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(pvOld_Button_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pvOld_Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pvOld_Button_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvOld_Button_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button always gets a 7.25 point regular font in its current family.
        Friend_Index_Image_Button.Font = New Font(pvOld_Image_Font.FontFamily, 7.25)
        ' Disposes the font made on the previous run once a new one has replaced it. The identity
        ' check keeps the font still on the button alive, and on the first run the field is
        ' Nothing, so nothing is disposed.
        If pvButton_Font IsNot Nothing AndAlso pvButton_Font IsNot Friend_Index_Button.Font Then pvButton_Font.Dispose()
        pvButton_Font = Friend_Index_Button.Font
        If pvImage_Font IsNot Nothing AndAlso pvImage_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()
        pvImage_Font = Friend_Index_Image_Button.Font
        '
        '   通常の倉庫の場合
        '
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"

            Case Else
                Exit Sub
        End Select

        '
        '   倉庫のボタンテキストの設定
        '       Button-01 --> Type-F  ：フォルダグループ名 F型
        '                --> Type-F  ：フォルダグループ名 S型
        '       Button_02 --> Type-S  ：ファイル名
        '       Button_03 --> Type-M  ：インデックスコメント
        '       Button_04 --> Type-M/L：表示専用コメント
        '
        Select Case dtIndex(pvIndex_Entry - 1).Index_Type
            ' Lines are joined with vbCrLf. F shows Button_01 only. S adds Button_02, then
            ' Button_04 when Fuka_Line is Y. M and L add Button_02, then Button_03 when
            ' Comment_Line is Y, then Button_04 when Fuka_Line is Y. For example, an M entry with
            ' both flags Y shows four lines, and one with Comment_Line N and Fuka_Line Y shows
            ' three lines ending in Button_04. Any other type keeps the previous text.
            Case "F"

                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
            Case "S"

                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "N"

                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                End Select

            Case "M"

                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "N"

                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                End Select

                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "N"

                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                End Select

            Case "L"

                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "N"

                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                End Select

                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "N"

                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                End Select

        End Select
        '
        '   倉庫ボタンのバックカラーの設定
        '
        Select Case dtIndex(pvIndex_Entry - 1).Status
            ' For status A, Color_Mode N picks option colors by ID: F gets folder colors, L gets
            ' shortcut colors and anything else gets file colors. Color_Mode S uses the entry's
            ' own alpha, red, green and blue numbers, and Color.FromArgb throws if any of them
            ' lies outside 0 to 255. Other Color_Mode values leave the colors unchanged.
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
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select

            ' Status H and D use fixed hold and delete colors, whatever Color_Mode holds.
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

        '
        '   倉庫のイメージセット
        '
        pvEntry = dtIndex(pvIndex_Entry - 1).Image_Number
        ' A checked entry shows image 9 of the main form's control image list, whatever its status
        ' or Image_ID. A Status D entry shows image 7. Both cases return before the entry's own
        ' image is looked up.
        If dtIndex(pvIndex_Entry - 1).Check = "C"c Then
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)

            Exit Sub
        End If
        If dtIndex(pvIndex_Entry - 1).Status = "D"c Then
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(7)

            Exit Sub
        End If

        ' Image_ID selects the icon table and Image_Number is the one-based position in it, so
        ' Image_Number 3 with Image_ID F reads dtIcon_Folder(2). An unknown Image_ID clears the
        ' image.
        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
            Case "A"

                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvEntry - 1).Image

            Case "F"

                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvEntry - 1).Image

            Case "I"


                Friend_Index_Image_Button.BackgroundImage = dtImage(pvEntry - 1).Image

            Case "P"


                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvEntry - 1).Image

            Case Else

                Friend_Index_Image_Button.BackgroundImage = Nothing
        End Select


    End Sub
    '=====================================================================
    '           倉庫ボタン処理
    '=====================================================================
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' Reached by a user click and also by Friend_Index_014_Control mode E through
        ' PerformClick.
        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub
    '=====================================================================
    '           倉庫ボタン処理
    '=====================================================================
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        ' Only A and H entries go on to open their target. D shows a warning first, and every
        ' other status goes straight to the close request at the end label.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"

            Case "D"            '  利用不可
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                GoTo Friend_Index_Button_Click_Proc_Menu_Init
            Case Else           '  利用不可
                GoTo Friend_Index_Button_Click_Proc_Menu_Init

        End Select
        '
        '   フォルダーの場合       
        '
        Select Case dtIndex(pvIndex_Entry - 1).ID
            ' A folder entry is handed to the main form's drop handling as a path drop with status
            ' N and dtDrop_Index_Entry 1, then recorded in history. Exit Sub skips the close
            ' request that the other targets reach.
            Case "F"            '  フォルダ
                '
                '  指定されたパスを最上位に移動する
                '
                dtDrop_Index_Status = "N"
                dtDrop_Index_Mode = "P"
                dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                dtDrop_Index_Entry = 1
                Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                '   ファイルアクセス記録専用フロー
                dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                Friend_Module_History_Data_Update()
                Exit Sub

            Case "L"            '  個別アクセスショートカット
                '
                '   登録されたアクセス先に移動する
                '
                Try
                    ' History is updated only when Process.Start does not throw. On failure a
                    ' warning is shown, and the close request at the end still runs.
                    Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                    '   ファイルアクセス記録専用フロー
                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                    Friend_Module_History_Data_Update()

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                    Exit Try
                Finally
                End Try

            Case "D"            '  個別ファイル
                '
                '   登録されたダイレクトファイルを実行する
                '
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                    Case "P"            '  登録アプリケーションにて起動
                        ' Image_Number also serves as the one-based index into dtParg_Icon, whose
                        ' Path is the program to start. The file path is wrapped in quotes so a
                        ' path containing spaces reaches that program as one argument.
                        dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                        Try
                            Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                            '   ファイルアクセス記録専用フロー
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                            Exit Try
                        Finally
                        End Try

                    Case Else           '  システムデフォルトアプリケーションにて起動
                        Try
                            ' Other file entries are passed to EXPLORER.EXE as its argument, with
                            ' the same history and warning handling.
                            Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                            '   ファイルアクセス記録専用フロー
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                            Exit Try
                        Finally
                        End Try
                End Select


            ' Any other ID does nothing here and falls through to the close request.
            Case Else           '  倉庫の終端処理

        End Select
        ' 
Friend_Index_Button_Click_Proc_Menu_Init:
        ' Reached after L and D entries and after the early jumps for statuses other than A and H;
        ' folder entries return before this point.
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
        '
    End Sub
    '======================================================================
    '       倉庫イメージボタン処理
    '======================================================================
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' Toggles the check between C and a space, copies it to the dtFolder_Data_Dmy record found
        ' through the one-based Folder_Entry, and redraws so the check image appears or
        ' disappears.
        Dim pvEntry As Integer
        '
        '   チェックボックスの処理
        '
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        pvEntry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(pvEntry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        '
        '   倉庫イメージの再描画
        '
        Friend_Image_SetUP()

    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' A right press on the image button goes to the main form's handler instead of opening
        ' this form's file menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        End If

    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    '======================================================================
    '       倉庫ボタン　マウスボタンダウン処理（右クリック）サブ処理
    '======================================================================
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        ' Builds a right-click menu from the entry's folder record, shows it modally, turns the
        ' selection into a request string and then carries the request out. Records with ID P get
        ' folder operations and those with ID F get file operations; any other ID returns without
        ' a menu.
        Dim pvStartInfo As New ProcessStartInfo


        ' The request is cleared first, so it stays empty when the F menu is closed without
        ' choosing an action.
        dtFile_Call_Reqest = ""
        ' Folder_Entry is one-based into dtFolder_Data_Dmy. That record, not the index entry,
        ' supplies the ID and the file name copied into the dtFile_Call globals.
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        '
        '   ファイル・フォルダのメニュー選択画面の表示
        '
        Select Case dtFile_Call_Index_ID
            Case "P"                'フォルター
                ' Req_Menu_Entry becomes 8 when the cooperation lookup leaves drCooperation_Entry
                ' above zero and 7 otherwise, while all eight menu texts are filled in either
                ' case.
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

                '
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                '
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case 0, 1

                    Case 2                      '  新しいファィラーでサブディレクトリ表示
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


            Case "F"                'ファィラー
                ' The file menu has five texts. Selections 2 to 5 map to delete, copy, rename and
                ' cut, again one above the menu index, and there is no paste item.
                dtLeft_Form_Req_Menu_Entry = 5

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                '
                Select Case dtLeft_Form_Select
                    Case 0, 1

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

            Case Else

                Exit Sub


        End Select


        Select Case dtFile_Call_Reqest
            Case "New Filer"         '  新たなファィラーの表示

                ' The folder record's path is saved through the registry routine before a new copy
                ' of the program is started with arguments 2 REG. Exit Sub then skips the refresh
                ' step at the end.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Friend_Module_Registry_Sub_Folder_Save()
                pvStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pvStartInfo.Arguments = "2 REG"
                Try
                    Process.Start(pvStartInfo)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                    Exit Try
                Finally
                End Try
                Exit Sub

            Case "Goto Filer"
                '  ファイラーにもどる（最上位に移動）
                Try
                    ' Opens the index entry's path, not the folder record's path, in EXPLORER.EXE,
                    ' and no refresh follows.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                    Exit Try
                Finally
                End Try

                Exit Sub

            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                '
                '   パス及びファイル名の判定
                '
                Select Case dtFile_Call_Reqest
                    Case "ReName"

                        ' Rename passes the entry's geometry to the rename form. An empty
                        ' dtFile_ReName_File_Name after that form closes counts as a cancel and
                        ' returns before the file access form runs.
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

                        ' Paste uses the folder record's own path as the target directory.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                End Select
                '
                '   リクエスト事項の実行
                '
                Friend_File_Access_Form.ShowDialog()
                '
                '   処理終了後の通知処理
                '
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                '
                '   インデックスの再表示
                '
                Select Case dtFile_Call_Reqest
                    ' Copy and Cut leave the listing as it is. Delete, ReName and Paste ask the
                    ' main form to redisplay dtFolder_Call_Path through the same drop handling
                    ' used for folder entries.
                    Case "Copy", "Cut", "SKIP"

                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                End Select

            ' An empty request, Skip, or any other value ends here without action.
            Case Else           '  リクエスト事項の実行
        End Select

    End Sub

End Class
