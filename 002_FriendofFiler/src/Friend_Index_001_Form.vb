''' <summary>
''' Shows one index tab as its own window, bound to one 1-based entry of the shared dtIndex table,
''' and lets the user open, check or manage the file or folder behind it. The caller sets
''' dtIndex_Form_001_Entry and dtIndex_Form_001_Mode before the form loads or before it calls
''' Friend_Index_001_Control. Both paths copy those globals into private fields, place the window
''' from the entry's stored bounds, and then act on the mode. Friend_Image_SetUP rebuilds the title
''' text, colours and icon from the entry, and several handlers call it again after they change the
''' entry. A left click on the title opens the target, a click on the image toggles a check flag
''' that is copied into dtFolder_Data_Dmy, and a right click puts a request in shared globals for
''' Friend_Left_Menu_Form and Friend_File_Access_Form.
''' </summary>
Public Class Friend_Index_001_Form

    ''' <summary>
    ''' 1-based entry number into dtIndex; every access subtracts 1, so entry 3 reads dtIndex(2). A
    ''' value of 0 would make the index -1.
    ''' </summary>
    Private pvIndex_Entry As Integer

    ''' <summary>
    ''' Mode letter copied from the shared request global. Load handles "C" and "O", Control handles
    ''' O, S, R, P, G, E, T and Q, and any other letter does nothing beyond placing the window.
    ''' </summary>
    Private pvIndex_Mode As Char


    ''' <summary>
    ''' The globals must be copied first, because Friend_Image_SetUP and every line after it read
    ''' pvIndex_Entry. The window takes its bounds from the entry, then the mode may narrow it and
    ''' records the mode back into the entry.
    ''' </summary>
    Private Sub Friend_Index_001_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        ' Index Formロード後イベント
        '

        ' インデックスエントリーと処理モードの置き換え
        pvIndex_Entry = dtIndex_Form_001_Entry
        ' The globals are read only here and in Friend_Index_001_Control, so a later change to
        ' them does not affect this instance until Control is called.
        pvIndex_Mode = dtIndex_Form_001_Mode

        ' インデックスの色設定
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        ' インデックスの表示サイズ、位値はデータの値を設定する
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        ' インデックスのフォームコントロール情報を編集
        Text = "Friend_of_Filer_Index_001(" & dtProgram_Process_ID & ")"

        ' インデックスのイメージ部の設定
        Call Friend_Image_SetUP()

        ' A mode other than "C" or "O" leaves the entry's Mode field unchanged.
        Select Case pvIndex_Mode
            ' Width is forced to 24 after the stored bounds are applied, but the entry's stored
            ' Width is kept, so a later "O" through Friend_Index_001_Control widens the tab again.
            Case "C"
                ' インデックスのクローズモード

                ' クローズ時のサイズを設定
                Width = 24

                ' クローズ時の状態情報を更新
                dtIndex(pvIndex_Entry - 1).Mode = "C"

            Case "O"
                ' インデックスの新規オープンモード

                ' オープン時の状態情報を更新
                dtIndex(pvIndex_Entry - 1).Mode = "O"

        End Select


    End Sub

    ''' <summary>
    ''' Public re-request entry for an existing instance. It rereads both globals, so the instance
    ''' can be rebound to a different entry, and it reapplies the stored bounds before dispatching
    ''' on the mode.
    ''' </summary>
    Public Sub Friend_Index_001_Control()
        '
        ' インデックスタスク再表示要求
        '

        ' インデックスエントリーと処理モードの置き換え
        pvIndex_Entry = dtIndex_Form_001_Entry
        pvIndex_Mode = dtIndex_Form_001_Mode

        ' インデックスの表示サイズ、位値はデータの値を再設定する
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        ' The bounds above are applied before every branch, including the ones that only repaint
        ' or close.
        Select Case pvIndex_Mode
            ' Width already took the stored value above; this branch also records "O" in the entry
            ' so its state matches the widened window.
            Case "O"
                ' インデックスの作成（再表示）

                ' インデックスの表示サイズを再設定
                Width = dtIndex(pvIndex_Entry - 1).Width

                ' インデックスの状態、モードを設定
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' Only the title button gets the selection colours, and they are not stored in the
            ' entry, so the next Friend_Image_SetUP call (for example mode "R") replaces them.
            Case "S"
                ' インデックスの背景色の設定

                ' インデックスのイメージ部の背景色を設定
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back

                ' インデックスのイメージ部の前景色を設定
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' Rebuilds text, fonts, colours and icon from the entry's current fields.
            Case "R"
                ' インデックスのイメージ部の再表示

                ' インデックスのイメージ部の設定
                Call Friend_Image_SetUP()

            ' PerformClick runs Friend_Index_Image_Button_Click, so this toggles the entry's check
            ' flag and redraws, the same as a user click.
            Case "P"
                ' インデックスのイメージクリック部のフォーカス部の枠再表示

                ' インデックスのイメージボタンをクリック
                Friend_Index_Image_Button.PerformClick()

            ' Opens the same context menu that a right mouse button press on the title shows.
            Case "G"
                ' インデックスのタイトル部クリック部のフォーカス部の枠再表示

                ' 初回表示のインデックスボタンにクリック関数をセット
                Call Friend_Index_Button_MouseDown_Sub_Proc()

            ' Sets Mode to "O" first, then PerformClick on the title runs
            ' Friend_Index_Button_Click, which opens the entry's target according to its Status
            ' and ID.
            Case "E"
                ' インデックスのノーマル表示要求（ファイル、フォルダ作成）

                dtIndex(pvIndex_Entry - 1).Mode = "O"

                ' インデックスのイメージ部の設定
                Friend_Index_Button.PerformClick()

            ' Close then Dispose ends this instance; a caller has to create a new form to show the
            ' entry again.
            Case "T"
                ' インデックスのインデックスクローズ&インレメント破棄要求（ファイル、フォルダ削除）

                ' 本インスタンスフォームのクローズ
                Close()

                ' 本インスタンスフォームのインデックス&インレメント破棄
                Dispose()

            ' Nothing is done, but the stored bounds were already reapplied above, so this mode
            ' still resets the window position from the entry.
            Case "Q"
                ' インデックスのウィンドウ位置のシステムリセット

                ' 処理は行わない

        End Select

    End Sub

    ''' <summary>
    ''' Builds the tab's look from the entry: title font size, title lines, colours and icon. Fonts
    ''' are always replaced, but text, colours and image change only for Status "A", "D" or "H";
    ''' other statuses keep what the buttons showed before.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        ' ボタン文字のフォント指定
        Dim wkFont As Font = Friend_Index_Button.Font
        Dim wkFont_F As Font = Friend_Index_Image_Button.Font

        ' 文字フォント指定
        Select Case dtOption_Select_25

            Case 0
                Friend_Index_Button.Font = New Font(wkFont.FontFamily, 9, FontStyle.Bold)

            Case 1
                Friend_Index_Button.Font = New Font(wkFont.FontFamily, 9.5, FontStyle.Bold)

            Case 2
                Friend_Index_Button.Font = New Font(wkFont.FontFamily, 10, FontStyle.Bold)

            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(wkFont.FontFamily, 9, FontStyle.Bold)

        End Select

        ' The image button always gets 7.25 point regular in its previous font family.
        Friend_Index_Image_Button.Font = New Font(wkFont_F.FontFamily, 7.25)
        ' An old font is disposed only when it is neither the form's own Font nor still assigned
        ' to the button, so a font that is still in use is not released.
        If wkFont IsNot Me.Font AndAlso wkFont IsNot Friend_Index_Button.Font Then wkFont.Dispose()
        If wkFont_F IsNot Me.Font AndAlso wkFont_F IsNot Friend_Index_Image_Button.Font Then wkFont_F.Dispose()

        ' Only these three statuses build text, colours and image.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            ' ステータス有効アクティブ

            Case "A", "D", "H"

                ' 自エントリーのインデックス種別を読込
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type

                    Case "F"
                        ' インデックスにファイル、フォルダのボタン名を設定。

                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01

                    ' Unlike "M" and "L", this type never adds the Button_03 comment line.
                    Case "S"
                        ' インデックスにシリアル、ファイル名、シリアル、シリアル名のボタン名を設定。

                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                   dtIndex(pvIndex_Entry - 1).Button_02

                        ' 自エントリーの副題行情報を読込
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line

                            Case "N"

                            Case "Y"
                                ' インデックスにシリアル、ファイル名、シリアル、シリアルのボタン名だがサブ行有り。

                                Friend_Index_Button.Text = Friend_Index_Button.Text() & vbCrLf &
                                                           dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                    ' Comment is appended before the sub line, so with both flags set the order is
                    ' 01, 02, 03, 04.
                    Case "M"
                        ' インデックスにファイル、フォルダのボタン名を設定、シリアルでタイトル選択要求有り。

                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                   dtIndex(pvIndex_Entry - 1).Button_02

                        ' 自エントリーのコメント行情報を読込
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line

                            Case "N"

                            Case "Y"
                                ' インデックスにシリアル、ファイル名、シリアル名、コメントのボタン名設定。

                                Friend_Index_Button.Text = Friend_Index_Button.Text() & vbCrLf &
                                                           dtIndex(pvIndex_Entry - 1).Button_03

                        End Select

                        ' 自エントリーの副題行情報を読込
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line

                            Case "N"

                            Case "Y"
                                ' インデックスにシリアル、ファイル名、シリアル、シリアル名のボタン名だがサブ行有り。

                                Friend_Index_Button.Text = Friend_Index_Button.Text() & vbCrLf &
                                                           dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                    ' Same layout rules as "M"; only the source fields are described differently.
                    Case "L"
                        ' インデックスにシリアル、ショートカット名、ショートカットのボタン名を設定。

                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                   dtIndex(pvIndex_Entry - 1).Button_02

                        ' 自エントリーのコメント行情報を読込
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line

                            Case "N"

                            Case "Y"
                                ' インデックスにシリアル、ショートカット名、コメントの3行のタイトル。

                                Friend_Index_Button.Text = Friend_Index_Button.Text() & vbCrLf &
                                                           dtIndex(pvIndex_Entry - 1).Button_03

                        End Select

                        ' 自エントリーの副題行情報を読込
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line

                            Case "N"


                            Case "Y"
                                ' インデックスにシリアル、ファイル名、シリアル、シリアル名のボタン名だがサブ行有り。

                                Friend_Index_Button.Text = Friend_Index_Button.Text() & vbCrLf &
                                                           dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                End Select


                ' ステータス有効アクティブ色設定

                Select Case dtIndex(pvIndex_Entry - 1).Status

                    ' For "A", Color_Mode "N" picks defaults by the entry's ID and "S" uses the
                    ' entry's own stored colour parts. Any other Color_Mode leaves the colours
                    ' unchanged.
                    Case "A"
                        ' 自エントリーの色設定モード読込

                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                            ' ID "F" gets folder colours, "L" gets shortcut colours, and every
                            ' other ID gets file colours.
                            Case "N"
                                ' 標準色の設定

                                Select Case dtIndex(pvIndex_Entry - 1).ID

                                    Case "F"
                                        ' インデックスボタンの背景色をフォルダーボタンのデフォルト色設定
                                        Friend_Index_Button.BackColor() = dtOption_Color_Index_Folder_Back

                                        ' インデックスボタンの前景色をフォルダーのデフォルト色設定
                                        Friend_Index_Button.ForeColor() = dtOption_Color_Index_Folder_Font

                                    Case "L"
                                        ' インデックスボタンの背景色をショートカットのフォルダーボタンのデフォルト色設定
                                        Friend_Index_Button.BackColor() = dtOption_Color_Shcat_Button

                                        ' インデックスボタンの前景色をショートカットのファイルのデフォルト色設定
                                        Friend_Index_Button.ForeColor() = dtOption_Color_Shcat_Button_Font

                                    Case Else
                                        ' インデックスボタンの背景色をファイルボタンのデフォルト色設定
                                        Friend_Index_Button.BackColor() = dtOption_Color_Index_File_Back

                                        ' インデックスボタンの前景色をファイルのデフォルト色設定
                                        Friend_Index_Button.ForeColor() = dtOption_Color_Index_File_Font

                                End Select

                            ' Color.FromArgb takes alpha, red, green, blue in that order, so
                            ' stored parts 255, 0, 128, 255 give an opaque colour with no red,
                            ' medium green and full blue. Color.FromArgb throws if any part lies
                            ' outside 0 to 255.
                            Case "S"
                                ' シリアル別色の設定

                                ' インデックスボタンの背景色をサブ色設定
                                Friend_Index_Button.BackColor() = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                                                                 dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                                                                 dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                                                                 dtIndex(pvIndex_Entry - 1).Colro_B_B_No)

                                ' インデックスボタンの前景色をサブ色設定
                                Friend_Index_Button.ForeColor() = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                                                                 dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                                                                 dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                                                                 dtIndex(pvIndex_Entry - 1).Colro_F_B_No)

                        End Select

                    ' Hold status uses the hold colours whatever the entry's Color_Mode is.
                    Case "H"
                        ' ステータス中断色の設定

                        ' インデックスボタンの背景色をホールドボタンのデフォルト色設定
                        Friend_Index_Button.BackColor() = dtOption_Color_Index_Hold_Back

                        ' インデックスボタンの前景色をホールドボタンのデフォルト色設定
                        Friend_Index_Button.ForeColor() = dtOption_Color_Index_Hold_Font

                    ' Delete status uses the delete colours whatever the entry's Color_Mode is.
                    Case "D"
                        ' ステータス削除色の設定

                        ' インデックスボタンの背景色をデリートボタンのデフォルト色設定
                        Friend_Index_Button.BackColor() = dtOption_Color_Index_Delete_Back

                        ' インデックスボタンの前景色をデリートボタンのデフォルト色設定
                        Friend_Index_Button.ForeColor() = dtOption_Color_Index_Delete_Font

                    Case Else
                        ' ステータス中断色の設定

                        ' インデックスボタンの背景色をホールドボタンのデフォルト色設定
                        Friend_Index_Button.BackColor() = dtOption_Color_Index_Hold_Back

                        ' インデックスボタンの前景色をホールドボタンのデフォルト色設定
                        Friend_Index_Button.ForeColor() = dtOption_Color_Index_Hold_Font

                End Select

                ' インデックスのイメージ部の読込（デフォルトイメージになる）
                Dim wkImage_No As Integer = dtIndex(pvIndex_Entry - 1).Image_Number

                ' インデックスのイメージチェック部の読込
                Select Case dtIndex(pvIndex_Entry - 1).Check

                    ' The check flag wins over status: a checked entry shows ImageList image 9
                    ' even when it is deleted.
                    Case "C"
                        ' インデックスのチェックマーク、デリートマークの設定

                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)

                    Case Else
                        ' インデックスのステータス部の読込

                        Select Case dtIndex(pvIndex_Entry - 1).Status

                            ' An unchecked deleted entry shows ImageList image 7 instead of its
                            ' own icon.
                            Case "D"
                                ' インデックスのデリートマークの設定

                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)

                            ' Image_ID chooses the icon table, and Image_Number is a 1-based index
                            ' into it, so number 2 reads element 1. An unknown Image_ID clears the
                            ' image to Nothing.
                            Case Else
                                ' インデックスのアイコンイメージ部の読込

                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                                    Case "A"
                                        ' インデックスにABC（テキストエディター）のアイコンイメージを設定

                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkImage_No - 1).Image

                                    Case "F"
                                        ' インデックスにフォルダーのアイコンイメージを設定

                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wkImage_No - 1).Image

                                    Case "I"
                                        ' インデックスにイメージ（JPEG）のアイコンイメージを設定

                                        Friend_Index_Image_Button.BackgroundImage = dtImage(wkImage_No - 1).Image

                                    Case "P"
                                        ' インデックスに外部実行アプリ（パーゼット）のアイコンイメージを設定

                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wkImage_No - 1).Image

                                    Case Else
                                        ' インデックスに不明アイコンの場合は白のからイメージを設定

                                        Friend_Index_Image_Button.BackgroundImage = Nothing

                                End Select

                        End Select

                End Select


            ' Any other status leaves the text, colours and image as they were; only the fonts
            ' above changed.
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' A left click on the title opens the entry's target through the shared handler.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        '
        ' インデックスのタイトル部クリック処理
        '

        Call Friend_Index_Button_Click_Proc_Menu()


    End Sub

    ''' <summary>
    ''' For Status "A" or "H", ID "F" shows the folder in the main filer, "L" starts the stored
    ''' path, and "D" opens the path with the external program picked by Image_Number or with
    ''' EXPLORER.EXE. Status "D" only shows a warning. History is updated only when the launch does
    ''' not throw. The close request at the end runs for every case except the folder case, which
    ''' exits early.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        ' 自エントリーのステータスを読込
        Select Case dtIndex(pvIndex_Entry - 1).Status

            Case "A", "H"
                ' インデックスのステータス:アクティブ、ホールド状態時

                ' インデックスのID情報を読込
                Select Case dtIndex(pvIndex_Entry - 1).ID

                    ' This branch ends with Exit Sub, so Friend_Public_Sub_Index_Close_Reqest is
                    ' not called after a folder is opened.
                    Case "F"
                        ' インデックスがフォルダーの場合

                        ' インデックスからのドロップ情報
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1

                        ' アイコン＆フォルダーのプレビュー形式でダイアログボックス用フォルダ情報を作成
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        ' 履歴データの更新
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        ' History is recorded after the main filer has been asked to show the
                        ' folder.
                        Call Friend_Module_History_Data_Update()

                        ' 処理を抜ける
                        Exit Sub

                    ' The stored path itself is passed to Process.Start. The history update sits
                    ' after it inside the Try, so a failed start records nothing and only shows
                    ' the message.
                    Case "L"
                        ' インデックスがショートカットリンクの場合

                        Try

                            ' ショートカットリンクを実行
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)

                            ' 履歴データの更新
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()

                        Catch ex As Exception

                            ' ショートカットの実行に失敗（ショートカットがアクセスできない）
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try

                    Case "D"

                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                            Case "P"
                                ' インデックスのイメージ種別が外部プログラム予約名の場合

                                ' 選択された外部プログラムのテーブル配列を設定
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number

                                ' The entry path is wrapped in Chr(34) quotes so that a path with
                                ' spaces reaches the external program as one argument.
                                Try

                                    ' 外部プログラムを実行
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, Chr(34) & dtIndex(pvIndex_Entry - 1).Path & Chr(34))

                                    ' 履歴データの更新
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    ' ショートカットの実行に失敗（ファイルがアクセスできない）
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                            ' Any Image_ID other than "P" opens the path by passing it to
                            ' EXPLORER.EXE.
                            Case Else

                                Try

                                    ' エクスプローラでファイルを開く処理
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                                    ' 履歴データの更新
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    ' ショートカットの実行に失敗（ファイルがアクセスできない）
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                        End Select


                End Select

            ' Deleted entries are never launched; this warning popup is 300 wide, narrower than
            ' the others.
            Case "D"
                ' インデックスのステータス:デリート状態時

                ' インデックスのステータス無効エラーメッセージ表示
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' 左クリックメニューのクローズ要求
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space; any value other than "C", an empty one
    ''' included, becomes "C". The new value is copied into the folder record named by Folder_Entry
    ''' (1-based) so both tables agree, and then the icon is redrawn so the check image appears or
    ''' disappears.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        '
        ' インデックスのチェをマーク、デリートマークのイメージ
        '

        ' デリートイメージ再表示インデックスのステータス変更
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then

            ' 自エントリーのチェックデータの設定
            dtIndex(pvIndex_Entry - 1).Check = " "

        Else

            ' 自エントリーのチェックデータの設定
            dtIndex(pvIndex_Entry - 1).Check = "C"

        End If

        ' フォルダー情報の読込
        Dim wkFolder_Entry As Integer = dtIndex(pvIndex_Entry - 1).Folder_Entry

        ' フォルダー情報からのチェック情報の置き換え
        dtFolder_Data_Dmy(wkFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        ' インデックスのイメージ部の設定
        Call Friend_Image_SetUP()


    End Sub

    ''' <summary>
    ''' Only the right button is handled here; a left click reaches Friend_Index_Image_Button_Click
    ''' instead.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        If e.Button = MouseButtons.Right Then

            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()


        End If

    End Sub

    ''' <summary>
    ''' The right button opens the context menu; a left click reaches Friend_Index_Button_Click
    ''' instead.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = MouseButtons.Right Then


            Call Friend_Index_Button_MouseDown_Sub_Proc()

        End If

    End Sub

    ''' <summary>
    ''' Builds and runs a context-menu request for the entry's folder record. The menu depends on
    ''' that record's ID: "P" shows folder items and "F" shows file items. The row the user picks
    ''' becomes a text request in dtFile_Call_Reqest, and the second Select runs it. With any other
    ''' ID no menu appears and nothing runs.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        ' ファイル処理
        Dim PSI = New ProcessStartInfo

        ' The request is cleared so that a value left from an earlier call cannot run again.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The ID that picks the menu comes from the folder record at Folder_Entry - 1, not from
        ' the index entry.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID

            ' The registry call sets drCooperation_Entry; a value above 0 adds the eighth row,
            ' paste.
            Case "P"
                ' 協力員登録メニュー表示かどうかチェック
                Call Friend_Module_Registry_Sub_Cooperation_Input()

                '
                ' インデックスがフォルダの場合の右クリック表示のサブメニュー
                '
                ' 2=>新たなファイラーで開く」
                ' 3=>Windowsのファイラーで開く」
                ' 4=>フォルダの削除」
                ' 5=>フォルダのコピー」
                ' 6=>フォルダのリネーム」
                ' 7=>フォルダの切り取り」
                ' 8=>フォルダ、ファイルの貼り付け（この項目は該当データの場合のみ追加表示）」
                '
                If drCooperation_Entry > 0 Then
                    ' Only the row count differs between the two cases; all eight texts below are
                    ' written either way.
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
                ' The menu opens at this window's top and 250 pixels to the right.
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250

                ' インデックスの右クリックサブメニュー表示
                Friend_Left_Menu_Form.ShowDialog()


                ' FormData_ReName呼出要求データ初期化
                dtFile_Call_Reqest = "Skip"

                ' The selection is read after the modal menu closes. It is the 0-based row plus 1,
                ' so picking dtLeft_Form_Menu(3), folder delete, returns 4 and gives "Delete". For
                ' 0, 1 or any unmatched value the request stays "Skip", which no case of the later
                ' Select matches.
                Select Case dtLeft_Form_Select

                    Case 0, 1
                        ' ブランク、クローズボタンが押された場合は処理を行わない

                    Case 2
                        ' 新たなファイラーフォームの起動メニューが押された場合

                        ' 新たなファイラーの起動要求
                        dtFile_Call_Reqest = "New Filer"

                    Case 3
                        ' Windowsエスプローラの起動メニューが実行された場合

                        ' エスプローラの起動要求を設定
                        dtFile_Call_Reqest = "Goto Filer"

                    Case 4
                        ' フォルダの削除が実行された場合

                        ' FormData_ReName呼出要求のデータを設定
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"

                    Case 5
                        ' フォルダのコピーが実行された場合

                        ' FormData_ReName呼出要求のデータを設定
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"


                    Case 6
                        ' フォルダのリネームが実行された場合

                        ' FormData_ReName呼出要求のデータを設定
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"

                    Case 7
                        ' フォルダの切り取りが実行された場合

                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"

                    Case 8
                        ' フォルダ、ファイルの貼り付け

                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"

                End Select


            ' The file menu has five rows and no paste; this branch does not set the menu title or
            ' "Skip".
            Case "F"
                ' ファイルの場合

                ' インデックスがファイルの場合の右クリック表示のサブメニュー
                '
                ' 2=>ファイルの削除」
                ' 3=>ファイルのコピー」
                ' 4=>ファイルのリネーム」
                ' 5=>ファイルの切り取り」

                dtLeft_Form_Req_Menu_Entry = 5

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250

                ' インデックスの右クリックサブメニュー表示
                Friend_Left_Menu_Form.ShowDialog()


                ' Same mapping as the folder menu: row dtLeft_Form_Menu(2), file copy, returns 3
                ' and gives "Copy". For 0 or 1 the request stays as cleared at the start, which
                ' the later Select ignores.
                Select Case dtLeft_Form_Select

                    Case 0, 1
                        ' ブランク、クローズボタンが押された場合は処理を行わない

                    Case 2
                        ' ファイルの削除が実行された場合

                        ' FormData_ReName呼出要求のデータを設定
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"

                    Case 3
                        ' ファイルのコピーが実行された場合

                        ' FormData_ReName呼出要求のデータを設定
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"


                    Case 4
                        ' ファイルのリネームが実行された場合

                        ' FormData_ReName呼出要求のデータを設定
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"

                    Case 5
                        ' ファイルの切り取りが実行された場合

                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"


                End Select


        End Select

        ' Runs the chosen request; "Skip", an empty request and any other text do nothing.
        Select Case dtFile_Call_Reqest

            ' The folder record's path is stored and saved to the registry before the process is
            ' started, and then Friend_of_Filer.exe from the program home directory is started
            ' with the arguments "2 REG".
            Case "New Filer"
                ' 新たなファイラーフォームの起動

                ' 行き先のパスを求める
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                ' 行き先のフォルダをレジストリに保存
                Call Friend_Module_Registry_Sub_Folder_Save()


                ' 新たなファイラーインスタンスの作成

                PSI.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                PSI.Arguments = "2 " & "REG"


                Try

                    ' ファイラーの実行
                    Process.Start(PSI)

                Catch ex As Exception

                    ' ショートカットの実行に失敗（ファイラーフォルダ）
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try


            ' This opens the index entry's Path, whereas "New Filer" takes its path from the
            ' folder record.
            Case "Goto Filer"
                ' ウィンドウを開く（スプローラ起動）

                Try

                    ' エスプローラで該当インデックスのフォルダを開く
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                Catch ex As Exception

                    ' ショートカットの実行に失敗（ファイルがアクセスできない）
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

            ' Rename and paste need extra input before the shared file-access dialog runs; delete,
            ' copy and cut go straight to it.
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                ' フォルダの削除、コピー、リネーム、切り取り、貼り付け

                Select Case dtFile_Call_Reqest

                    ' The index bounds are copied for the rename dialog before it opens. The
                    ' dialog's result comes back in dtFile_ReName_File_Name.
                    Case "ReName"
                        ' リネームの場合

                        ' 対象のインデックス位置、サイズをコピー情報に設定
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                        ' リネームダイアログの呼び出し
                        Friend_Menu_ReName_Form.ShowDialog()

                        ' A blank name counts as a cancel: the request becomes "SKIP" and Exit Sub
                        ' skips the file-access dialog, the popup and the refresh.
                        If dtFile_ReName_File_Name = "" Then
                            ' ファイル名がブランクの場合

                            ' インデックスのリネームキャンセルの場合リクエストをスキップ
                            dtFile_Call_Reqest = "SKIP"

                            ' 処理を抜ける
                            Exit Sub

                        End If


                    ' The paste target is the folder record's path.
                    Case "Paste"
                        ' 貼り付けの場合

                        ' 貼り付けパスを求める
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                    Case Else


                End Select

                ' インデックスのファイルアクセス要求
                Friend_File_Access_Form.ShowDialog()

                ' Only status "N" shows the success popup, which includes the request text stored
                ' when the row was picked; any other status is silent here.
                Select Case dtFile_IO_Status

                    Case "N"
                        ' リクエスト処理正常終了

                        ' 処理内容をポップアップで表示
                        dtShort_Mag_Top = Me.Top
                        dtShort_Msg_Left = Me.Left + 100
                        dtShort_Msg_Width = 350
                        dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf &
                                      "リクエストを実行しました。"
                        Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                    Case Else

                End Select

                ' Copy and cut are not refreshed. "SKIP" is never seen here, because the only line
                ' that sets it exits first. Delete, rename and paste send a "P" drop request for
                ' dtFolder_Call_Path so the main filer reloads.
                Select Case dtFile_Call_Reqest

                    Case "Copy", "Cut", "SKIP"

                    Case Else

                        ' インデックスの状態変更要求データ送信（変更されたデータはフッダーの時間のみになるため更新要求）
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                End Select

        End Select


    End Sub

    ''' <summary>
    ''' Each hover restarts the one-shot timer: it is disabled first, so an earlier pending tip is
    ''' dropped, and then re-armed with the current cursor position and this button's name.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.MouseHover

        ' Index_Tipタイマー無効化
        Friend_Index_Tool_Timer.Enabled = False

        ' マウスの位置
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)

        ' セレクトボタンの設定
        dtTool_Mouse_Select = "Friend_Index_Image_Button"

        ' The delay before the tip is shown comes from the shared interval global.
        Friend_Index_Tool_Timer.Interval = dtTool_Mag_Interval_Time

        ' Index_Tipタイマーをセットする
        Friend_Index_Tool_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Same restart sequence as the image button; only the recorded button name differs.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Index_Button.MouseHover

        ' Index_Tipタイマー無効化
        Friend_Index_Tool_Timer.Enabled = False

        ' マウスの位置
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)

        ' セレクトボタンの設定
        dtTool_Mouse_Select = "Friend_Index_Button"

        Friend_Index_Tool_Timer.Interval = dtTool_Mag_Interval_Time

        ' Index_Tipタイマーをセットする
        Friend_Index_Tool_Timer.Enabled = True


    End Sub

    ''' <summary>
    ''' The timer runs once, because it disables itself on the first tick. The tip is shown only
    ''' when the cursor is still exactly where it was on hover, and it is placed just below this
    ''' window.
    ''' </summary>
    Private Sub Friend_Index_Tool_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Index_Tool_Timer.Tick

        ' MouseHover タイマー無効化
        Friend_Index_Tool_Timer.Enabled = False

        ' Point equality compares both X and Y, so moving the cursor by a single pixel during the
        ' delay suppresses the tip.
        If dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y) Then
            ' 必須項目
            dtTool_Mag_Top = Me.Top + Me.Height

            Select Case dtTool_Mouse_Select

                ' The tip starts at the window's left edge and is 450 wide.
                Case "Friend_Index_Image_Button"
                    ' ボタン部

                    dtTool_Msg_Left = Me.Left
                    dtTool_Msg_Width = 450
                    dtTool_Mag = "*[左クリック] インデックスチェック、再クリックてチェック解除します。" & vbCrLf &
                                 "*[右クリック] インデックスメニューを表示します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                ' The tip starts at the title button's left edge inside the window and is 400
                ' wide.
                Case "Friend_Index_Button"
                    ' ボタン部

                    dtTool_Msg_Left = Me.Left + Friend_Index_Button.Left
                    dtTool_Msg_Width = 400
                    dtTool_Mag = "*[左クリック] フォルダ、ファイルにアクセスします。" & vbCrLf &
                                 "*[右クリック] インデックメニューを表示します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

            End Select

        End If

    End Sub

End Class
