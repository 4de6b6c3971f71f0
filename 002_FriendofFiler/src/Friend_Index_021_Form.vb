''' <summary>
''' Shows one entry of the shared dtIndex table as a small borderless index form: its position,
''' size, text, colours and icon all come from the entry chosen by dtIndex_Form_021_Entry, and its
''' mode from dtIndex_Form_021_Mode. Load and Friend_Index_021_Control both read those two globals
''' first, so a caller must set them before showing the form or calling Control. Friend_Image_SetUP
''' builds the look from the entry. A left click on the text button opens the target and then asks
''' the main form to close the index. The image button toggles the entry's check mark. A right click
''' opens a file or folder menu whose result is passed to the shared file-access and main-form
''' routines through module-level globals.
''' </summary>
Public Class Friend_Index_021_Form

    ''' <summary>
    ''' One-based entry number into dtIndex; every access subtracts 1, so entry 1 reads dtIndex(0).
    ''' </summary>
    Private pvIndex_Entry As Integer                                        'Friend_Module_Table.dtIndexのエントリーセット
    ''' <summary>
    ''' Single-character request code copied from dtIndex_Form_021_Mode; Load and
    ''' Friend_Index_021_Control branch on it.
    ''' </summary>
    Private pvIndex_Mode As Char                                            'インデックスのモードセット
    'フォームのロード
    Private Sub Friend_Index_021_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初期設定
        '●　データセット
        pvIndex_Entry = dtIndex_Form_021_Entry                                    'インデックス用のエントリーセット
        ' The entry and mode are read from globals rather than parameters, so they must be set
        ' before Show; a later Show for another entry needs the globals updated first.
        pvIndex_Mode = dtIndex_Form_021_Mode                                '要求モードセット
        ' Form colours come from the global option settings, so every index form shares the same
        ' base colours.
        Me.ForeColor = dtOption_Color_Form_Font                         'フォントの色
        BackColor = dtOption_Color_Form_Color                           'フォームカラーコード
        '●　フォームの位置ずけ
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        '●　フォームのタイトル下処理
        Text = "Friend_of_Filer_Index_021(" & dtProgram_Process_ID & ")"
        '●　フォームのイメージセット
        Friend_Image_SetUP()

        ' Mode "C" collapses the form to a 24-pixel strip while keeping the stored width, and "O"
        ' keeps the full width. Each writes its mode back into the entry, so later calls see the
        ' current state.
        Select Case pvIndex_Mode
            Case "C"c
                Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"c
                Exit Sub
            Case "O"c
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
        End Select

    End Sub
    '再表示処理
    Public Sub Friend_Index_021_Control()
        '再表示データ取り込み
        pvIndex_Entry = dtIndex_Form_021_Entry
        ' Re-reads both globals, so one form instance can be pointed at a different dtIndex entry
        ' or sent a new command on each call.
        pvIndex_Mode = dtIndex_Form_021_Mode
        '位置ずけ
        Top = dtIndex(pvIndex_Entry - 1).Top
        ' Bounds are restored from the entry before any mode is handled, so every command also
        ' resyncs the position.
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O"c                                                       '通常の開く処理
                ' Reopening from the collapsed state: restores the stored width and records "O" in
                ' the entry.
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
                Exit Sub
            Case "S"c                                                       'インデックスセレクト処理
                ' Selection highlight only changes the text button's colours. A later "R" repaint
                ' through Friend_Image_SetUP puts back the status-based colours.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
                Exit Sub
            Case "R"c                                                       'インデックスの再ペイント処理
                'イメージセットアップ
                Friend_Image_SetUP()
                Exit Sub
            Case "P"c                                                       'ボタンクリックによるプログラムの実行
                ' Raises the image button's Click handler, which toggles the entry's check mark
                ' and repaints.
                Friend_Index_Image_Button.PerformClick()
                Exit Sub
            Case "G"c                                                       '右クリック処理
                ' Runs the same right-click menu handling as a real right click on the text
                ' button.
                Friend_Index_Button_MouseDown_Sub_Proc()
                Exit Sub
            Case "E"c                                                       'インデックスの再表示
                ' Marks the entry open and then raises the text button's Click, which opens the
                ' target and ends with the main form's close request.
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
                Friend_Index_Button.PerformClick()
                Exit Sub
            Case "T"c                                                       'インデックスクローズ処理
                ' Close and then Dispose end this instance, so a caller must create a new form for
                ' this entry afterwards.
                Close()
                Dispose()
                Exit Sub
            Case "Q"c

            Case Else

        End Select
    End Sub
    'イメージの設定
    Private Sub Friend_Image_SetUP()
        Dim pvIndex_Image_Number As Integer
        Dim pvIndex_Font As Font
        Dim pvIndex_Folder_Font As Font

        ' The current fonts are kept so they can be disposed after the new ones are assigned.
        pvIndex_Font = Friend_Index_Button.Font
        pvIndex_Folder_Font = Friend_Index_Image_Button.Font

        'フォントの定義
        Select Case dtOption_Select_25
            ' Option 25 picks the bold size of the text button: 0 gives 9 pt, 1 gives 9.5 pt and 2
            ' gives 10 pt.
            Case 0
                Friend_Index_Button.Font = New Font(pvIndex_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pvIndex_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pvIndex_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' Any other stored value is reset to 0 in the global option, so the 9 pt default
                ' is also what is kept from now on.
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvIndex_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button always gets a 7.25 pt font in its existing family.
        Friend_Index_Image_Button.Font = New Font(pvIndex_Folder_Font.FontFamily, 7.25)
        ' The old font is disposed only when it is neither the form's own font, which controls
        ' share by default, nor the font now on the button. Disposing a shared font would leave
        ' other controls drawing with a released object.
        If pvIndex_Font IsNot Me.Font AndAlso pvIndex_Font IsNot Friend_Index_Button.Font Then pvIndex_Font.Dispose()
        If pvIndex_Folder_Font IsNot Me.Font AndAlso pvIndex_Folder_Font IsNot Friend_Index_Image_Button.Font Then pvIndex_Folder_Font.Dispose()
        '●　インデックステキスト下処理①
        Select Case dtIndex(pvIndex_Entry - 1).Status
            ' Only Status A, D and H build text; any other status leaves this method at the Case
            ' Else below, before colours and icon are set.
            Case "A"c, "D"c, "H"c
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"c                                               'ファイルの場合
                        ' Type F shows a single line.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01

                    Case "S"c                                               '２行のインデックスセット
                        ' Type S shows two lines, and a third line from Button_04 when Fuka_Line
                        ' is "Y".
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"c

                            Case "Y"c
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select

                    Case "M"c, "L"c                                         'インデックス３行セット
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"c

                            Case "Y"c
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"c

                            Case "Y"c
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
            Case Else
                ' Leaves text, colours and icon as they were for any other status.
                Exit Sub
        End Select
        '●　インデックスカラーの設定
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"c

                ' Colour_Mode "N" uses the global colours chosen by ID, and "S" uses the colour
                ' stored in the entry itself. Any other Colour_Mode leaves the current colours
                ' unchanged.
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "N"c
                        ' Folders (F) and shortcuts (L) have their own global colours; every other
                        ' ID gets the file colours.
                        Select Case dtIndex(pvIndex_Entry - 1).ID
                            Case "F"c
                                Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                            Case "L"c
                                Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else
                                Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select

                    Case "S"c
                        ' Custom colours are built from the entry's stored components in alpha,
                        ' red, green, blue order, for the background and the text separately.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select

            Case "H"c
                ' Held and deleted entries use fixed global colours whatever their Colour_Mode.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

            Case "D"c
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
            Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select
        '●　アイコンの操作
        pvIndex_Image_Number = dtIndex(pvIndex_Entry - 1).Image_Number
        Select Case dtIndex(pvIndex_Entry - 1).Check
            ' A checked entry always shows image 9 of the main form's control image list, ahead of
            ' the deleted or type icon.
            Case "C"c
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)

            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"c
                        ' An unchecked deleted entry shows image 7 of the same list.
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)

                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "A"c
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvIndex_Image_Number - 1).Image
                            Case "F"c
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvIndex_Image_Number - 1).Image
                            Case "I"c
                                Friend_Index_Image_Button.BackgroundImage = dtImage(pvIndex_Image_Number - 1).Image
                            Case "P"c
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvIndex_Image_Number - 1).Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub
    'クリックによる起動
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        '通常の開く処理
        Friend_Index_Button_Click_Proc_Menu()
    End Sub
    'インデックスボタンの左クリック下処理(通常の開く処理)
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        '左クリックによる活動
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"c, "H"c
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"c                               '操作対象がフォルダの場合
                        ' Folders are not opened here. The shared drop globals are filled as a
                        ' click-style drop (mode "P", entry 1) with the folder path, and the main
                        ' form's drag-drop routine then navigates to it.
                        dtDrop_Index_Status = "N"c
                        dtDrop_Index_Mode = "P"c                        'クリックコントロールドロップ
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        'メインフォームのドラッグイン処理
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        'ヒストリー処理
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path                                                 'ヒストリーファイルパスのコピー
                        Call Friend_Module_History_Data_Update()                                                              'ヒストリーデータ処理
                        Exit Sub

                    Case "L"c                                                                                                      '操作対象がショートカットの起動
                        Try
                            ' A shortcut path is passed straight to Process.Start, so the shell
                            ' opens it with its associated handler. History is only recorded when
                            ' the start succeeds.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)                                                      'ショートカットの起動
                            'ヒストリー処理
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path                                                 'ヒストリーファイルパスのコピー
                            Call Friend_Module_History_Data_Update()                                                              'ヒストリーデータ処理
                        Catch ex As Exception
                            ' On failure a short message form is shown at the index's top and 100
                            ' pixels to the right of its left edge; the position and text are
                            ' passed through globals read by Friend_Short_Msg_Control.
                            dtShort_Mag_Top = Top                                                                   'ショートメッセージの位置軸
                            dtShort_Msg_Left = Left + 100                                                       'ショートメッセージの位置座標
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "D"c
                        ' ID D: with Image_ID P the registered program in dtParg_Icon is launched
                        ' with this path as its argument, and otherwise Explorer opens the path.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                            Case "P"c                                                                               'プログラムの実行
                                ' Stores the program table number globally, then reads its path
                                ' with the one-based to zero-based shift.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The path is wrapped in double quotes, so "C:\My Files\a.txt"
                                    ' reaches the program as one argument instead of being split
                                    ' at the space.
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    'ヒストリー処理
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path                                         'ヒストリーファイルパスのコピー
                                    Call Friend_Module_History_Data_Update()                                                      'ヒストリーデータ処理
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top                                                           'ショートメッセージの位置軸
                                    dtShort_Msg_Left = Left + 100                                               'ショートメッセージの位置座標
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else
                                Try
                                    ' Explorer is given the raw path as its argument.
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    'ヒストリー処理
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path                                         'ヒストリーファイルパスのコピー
                                    Call Friend_Module_History_Data_Update()                                                      'ヒストリーデータ処理
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top                                                               'ショートメッセージの位置軸
                                    dtShort_Msg_Left = Left + 100                                               'ショートメッセージの位置座標
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
        End Select
        '削除された、インデックス接続を実行した場合は、削除されたショートカットの実行のメッセージを実行する。
        '削除されたショートカットの実行
        If dtIndex(pvIndex_Entry - 1).Status = "D"c Then                                                                       '削除ファイル、フォルダの起動の場合
            dtShort_Mag_Top = Top                                                                               'ショートメッセージの位置軸
            dtShort_Msg_Left = Left + 100                                                       'ショートメッセージの位置座標
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
        '本サブフォームのクローズ処理
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    'インデックスイメージのクリック
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        '選択、取消処理
        '●　セット
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "c
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"c
        End If
        'データセット
        Dim wkEntry As Integer
        ' Folder_Entry links the index entry to its one-based row in dtFolder_Data_Dmy, so the
        ' main folder data keeps the same check state.
        wkEntry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(wkEntry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        '再ペイント処理
        Friend_Image_SetUP()
    End Sub
    'インデックスイメージの右クリックダウン処理
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        '右クリックによる選択処理
        If e.Button = MouseButtons.Right Then
            ' A right click on the icon only calls the main form's selection routine; the index
            ' entry and its check mark are not changed here.
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()                                                  '左クリックファイル選択処理
        End If
    End Sub
    'マウス右クリックダウン処理
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        '右クリックによる操作
        If e.Button = MouseButtons.Right Then
            Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    '右クリック処理
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        ' Used only by the "New Filer" request to start another copy of the program.
        Dim pvStartInfo As New ProcessStartInfo
        '右クリックの処理
        dtFile_Call_Reqest = ""
        ' The menu acts on the parent row in dtFolder_Data_Dmy, and that row's ID chooses between
        ' the folder menu (P) and the file menu (F).
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry                                                     'インデックスに親フォルダーエントリーの取得
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID                                              'フォルダデータの種別の読み込み
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name                               '旧　ファイル名、フォルダーの読み込み
        Select Case dtFile_Call_Index_ID
            Case "P"c
                Friend_Module_Registry_Sub_Cooperation_Input()                                                          'カウント数のチェック
                ' The menu size request is 8 when Friend_Module_Registry_Sub_Cooperation_Input
                ' leaves drCooperation_Entry positive, and 7 otherwise.
                If (drCooperation_Entry > 0) Then
                    dtLeft_Form_Req_Menu_Entry = 8                                                                      '外部プログラム登録ファイルのクリップボード
                Else
                    dtLeft_Form_Req_Menu_Entry = 7                                                                      'Windowsのクリップボード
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
                '左クリックメニューフォームの表示
                dtLeft_Form_Req_Top = Top                                                                               '左クリックメニューのテーブルリクエストトップ位置
                dtLeft_Form_Req_Left = Left + 250                                                                       '左クリックメニューのテーブルリクエストレフトの位置
                ' ShowDialog blocks, so dtLeft_Form_Select holds the user's choice when the code
                ' continues.
                Friend_Left_Menu_Form.ShowDialog()
                'ファイル、フォルダのアセス処理セット
                dtFile_Call_Reqest = "Skip"
                ' The value returned is one more than the menu array index: dtLeft_Form_Menu(1)
                ' comes back as 2, and choosing "フォルダの削除" at index 3 gives 4, which becomes
                ' "Delete". Values 0 and 1 do nothing.
                Select Case dtLeft_Form_Select
                    Case 0, 1                                                                                           'Skipは処理なし
                    Case 2                                                                                              '新たなファィラーで開く
                        dtFile_Call_Reqest = "New Filer"
                    Case 3                                                                                              'Windowsのファイラーで開く
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4                                                                                              '"フォルダの削除
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5                                                                                              '"フォルダのコピー
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6                                                                                              'フォルダのリネーム
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7                                                                                              'フォルダの切り取り　
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8                                                                                              'フォルダ、ファイルの貼り付け処理　
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select

            Case "F"c
                ' The file menu has five items and no paste or open items; the same
                ' one-above-index mapping applies, so 2 is delete and 5 is cut.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                '左クリックメニューフォームの表示
                dtLeft_Form_Req_Top = Top                                                                               '左クリックメニューのテーブルリクエストトップ位置
                dtLeft_Form_Req_Left = Left + 250                                                                       '左クリックメニューのテーブルリクエストレフトの位置
                Friend_Left_Menu_Form.ShowDialog()
                'ファイル、フォルダのアセス処理セット
                Select Case dtLeft_Form_Select
                    Case 0, 1                                                                                           'Skipは処理なし
                    Case 2                                                                                              '"ファイルの削除
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3                                                                                              '"ファイルのコピー
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4                                                                                              'ファイルのリネーム
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5                                                                                              'ファイルの切り取り　
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                End Select
        End Select
        Select Case dtFile_Call_Reqest
            Case "New Filer"                                '新しいファィラーの起動
                ' The new instance finds its start folder in the saved option, so the path is
                ' written and saved to the registry before the process is started.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path                                         '新しいファィラーフォルダパス
                Friend_Module_Registry_Sub_Folder_Save()                                                                          'フォルダの保存処理
                pvStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                ' The program starts its own executable from the program home directory with the
                ' fixed arguments "2 REG".
                pvStartInfo.Arguments = "2 REG"
                Try
                    Process.Start(pvStartInfo)
                Catch ex As Exception
                    dtShort_Mag_Top = Top                                                                               'ショートメッセージの位置軸
                    dtShort_Msg_Left = Left + 100                                                       'ショートメッセージの位置座標
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Goto Filer"                               'Windowsのファイラーで開く
                Try
                    ' Explorer is given the index entry's own path here, not the parent row's path
                    ' in dtFolder_Data_Dmy.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Top                                                                       'ショートメッセージの位置軸
                    dtShort_Msg_Left = Left + 100                                                       'ショートメッセージの位置座標
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"                                        'ファイル、フォルダの操作、処理
                'ファイルのリネーム処理
                If dtFile_Call_Reqest = "ReName" Then                                                                           'リネームの場合
                    ' The rename dialog is placed over this index, using the entry's stored
                    ' bounds.
                    dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top                                                         'インデックスの位置情報の読み込み
                    dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                    dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                    dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                    Friend_Menu_ReName_Form.ShowDialog()
                    '    フォルダー名の入力キャンセルの場合
                    If dtFile_ReName_File_Name = "" Then
                        dtFile_Call_Reqest = "SKIP"
                        Exit Sub
                    End If
                ElseIf dtFile_Call_Reqest = "Paste" Then                                                                        '（ペースト）貼り付けの場合
                    ' Paste targets the parent folder row's path.
                    dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path                                         'Paste先のフォルダパスの指定
                End If

                ' The file-access dialog carries out the request from the dtFile_Call globals and
                ' reports the result in dtFile_IO_Status, where "N" leads to the success message.
                Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    '    メッセージの送信
                    dtShort_Mag_Top = Top                                                                               'ショートメッセージの位置軸
                    dtShort_Msg_Left = Left + 100                                                       'ショートメッセージの位置座標
                    dtShort_Msg_Width = 350
                    ' The message names the operation through dtFile_Call_Reqest_Msg, which each
                    ' menu choice set.
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbNewLine & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                '新規画面とメインフォームアイコンの操作
                Select Case dtFile_Call_Reqest
                    ' Copy and Cut leave the folder contents unchanged, so no refresh is made for
                    ' them.
                    Case "Copy", "Cut", "SKIP"

                    Case Else
                        '    元に戻すために新規にドラッグ処理を実行する。
                        dtDrop_Index_Status = "N"c
                        dtDrop_Index_Mode = "P"c                                'クリックコントロールドロップ
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        'メインフォームのドラッグイン処理
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
        End Select
    End Sub
End Class
