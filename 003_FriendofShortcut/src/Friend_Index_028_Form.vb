''' <summary>
''' Shows one index tab tied to entry number dtIndex_Form_028_Entry and button record 28, using the
''' shared dtIndex and dtButton_Index arrays. It paints a text button and a small image button from
''' that entry, and it responds to hover, clicks, right clicks and file drops. Other code drives it
''' by setting dtIndex_Form_028_Mode and calling Friend_Index_028_Control, while the shared
''' dtIndex_Form_Proc_Mode ("Menu", "Mente", "Update") decides what clicks do. The open/closed state
''' is written back to the entry's Mode: "C" means the form has been narrowed to 24 wide and "O"
''' means it is at the stored width. A drop only collects paths; a 500 ms timer then turns the first
''' one into a new entry through module routines.
''' </summary>
Public Class Friend_Index_028_Form
    ''' <summary>
    ''' 1-based number of this form's record in dtButton_Index; Load reads element ptButton_Entry -
    ''' 1, that is dtButton_Index(27).
    ''' </summary>
    Private ptButton_Entry As Int16 = 28           'ボタン　エントリー
    ''' <summary>
    ''' Button text record that Friend_Image_SetUP builds the label from. It is set in Load and
    ''' replaced by dtButton_Edit after an accepted maintenance edit, so later repaints use this
    ''' field, not dtButton_Index.
    ''' </summary>
    Private ptButton_Index As Dummy_Button         'インデックス　ボタン設定

    ''' <summary>
    ''' Applies the form colours and the stored bounds, builds the button content, then settles open
    ''' or closed from dtIndex_Form_028_Mode. Example: with mode "O", status "N", "Menu" and option
    ''' 49 = 1, the form ends 24 wide with Mode "C".
    ''' </summary>
    Private Sub Friend_Index_028_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font            'フォーム　カラー      前景
        Me.BackColor = dtOption_Color_Form_Color           '　　　　　　　　　　　背景

        ' Entry numbers are 1-based while dtIndex is 0-based, hence the - 1. An entry number of 0
        ' would index -1 and throw.
        Me.Top = dtIndex(dtIndex_Form_028_Entry - 1).Top                 '   フォーム：上
        Me.Left = dtIndex(dtIndex_Form_028_Entry - 1).Left               '           左
        Me.Width = dtIndex(dtIndex_Form_028_Entry - 1).Width             '           横幅
        Me.Height = dtIndex(dtIndex_Form_028_Entry - 1).Height           '           高さ
        Me.Text = "Friend of Shortcut_Index_028_Proc"      '
        ' Must be assigned before Friend_Image_SetUP below, which reads this record for the button
        ' text.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Friend_Image_SetUP()

        '   表示モードからフォームモードへ
        Select Case dtIndex_Form_028_Mode
            '   モード：クロス
            Case "C"
                ' A closed request narrows the form whatever the entry's status, overriding the
                ' width just applied.
                Me.Width = 24
                dtIndex(dtIndex_Form_028_Entry - 1).Mode = "C"
            '   モード：オープン
            Case "O"
                ' An open request keeps used entries open. Unused ("N") or deleted-slot ("Z")
                ' entries follow the Menu/Mente rules below, and any dtIndex_Form_028_Mode other
                ' than "C" or "O" leaves width and Mode as loaded.
                Select Case dtIndex(dtIndex_Form_028_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode an unused slot never accepts drops.
                                Friend_Index_Button.AllowDrop = False
                                ' Option 49 decides whether unused slots start open (0) or closed
                                ' (1). Any other value changes neither the width nor the stored
                                ' Mode.
                                Select Case dtOption_Select_49
                                    '   オープン
                                    Case 0
                                        dtIndex(dtIndex_Form_028_Entry - 1).Mode = "O"
                                    '   クロス
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_028_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode only an "N" slot takes drops; a "Z" slot does not,
                                ' but both stay open. Any other proc mode leaves Mode unchanged.
                                If dtIndex(dtIndex_Form_028_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_028_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        ' Used statuses such as "A", "H" or "D" always open at the stored width.
                        dtIndex(dtIndex_Form_028_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub

    '   フォームコントロール
    Public Sub Friend_Index_028_Control()
        ' Re-applies the stored bounds, then acts on the caller's request in
        ' dtIndex_Form_028_Mode: "O" reopens, "S" highlights, "R" repaints, "C" collapses, "E"
        ' opens and clicks, and "T" closes the form. For "P", "Q" or any unknown value only the
        ' bounds change. Unlike Load, AllowDrop is decided before the proc-mode branch, so
        ' "Update" mode also gets it.
        Me.Top = dtIndex(dtIndex_Form_028_Entry - 1).Top                 '   フォーム：上
        Me.Left = dtIndex(dtIndex_Form_028_Entry - 1).Left               '           左
        Me.Width = dtIndex(dtIndex_Form_028_Entry - 1).Width             '           横幅
        Me.Height = dtIndex(dtIndex_Form_028_Entry - 1).Height           '           高さ

        '   表示モードからフォームモードへ
        Select Case dtIndex_Form_028_Mode
            '   モード：オープン
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_028_Entry - 1).Width             '           横幅
                '   表示モードからフォームモードへ
                Select Case dtIndex(dtIndex_Form_028_Entry - 1).Status
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(dtIndex_Form_028_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        ' A proc mode other than "Menu" or "Mente" leaves the width stored and
                        ' Mode unchanged.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' Option 49 values other than 0 or 1 leave Mode untouched while
                                ' the form stays at the stored width.
                                Select Case dtOption_Select_49
                                    '   オープン
                                    Case 0
                                        dtIndex(dtIndex_Form_028_Entry - 1).Mode = "O"
                                    '   クロス
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_028_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_028_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_028_Entry - 1).Mode = "O"
                End Select
            '   モード：選択
            Case "S"
                ' Selection only recolours the text button; width and Mode stay as they were until
                ' an "R" request or Load repaints the normal colours.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back       '           カラー背景
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font       '           カラー文字
            '   モード：リセット
            Case "R"
                ' Rebuilds fonts, text, colours and icon from the current dtIndex entry, for
                ' example after the entry was edited or its Check flag toggled.
                Friend_Image_SetUP()
            '   モード：クロス
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_028_Entry - 1).Mode = "C"
            '   モード：エグゼキュート
            Case "E"
                ' Mode is set to "O" first so the click handlers see an open entry. PerformClick
                ' then runs Friend_Index_Button_Click, which in Menu mode launches the entry and
                ' collapses the tab to "C" again.
                dtIndex(dtIndex_Form_028_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' ドラッグ情報の設定
            Case "T"
                ' The entry keeps Mode "T" after this form is closed and disposed.
                dtIndex(dtIndex_Form_028_Entry - 1).Mode = "T"
                Me.Close()
                MyBase.Dispose()
            '   モード：ペースト
            Case "P"
            '   モード：クエッション
            Case "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the look of both buttons from the entry and ptButton_Index in a fixed order: fonts,
    ''' text by Index_Type, colours by Status, icon by Check/Status/Image_ID, then anchor colour. A
    ''' status outside "A", "D", "H", "N" or "Z" leaves text, colours and icon as they were but
    ''' still sets the anchor colour.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptImage_Number As Integer
        Dim ptColor_No As Integer
        Dim ptFont_Button As Font
        Dim ptFont_Image As Font

        ptFont_Button = Friend_Index_Button.Font
        ptFont_Image = Friend_Index_Image_Button.Font
        ' Option 25 selects a bold text size of 9, 9.5 or 10. Any other value is written back to
        ' the shared option as 0 and size 9 is used, so 7 becomes 0.
        Select Case dtOption_Select_25
            '   9
            Case 0
                Friend_Index_Button.Font = New System.Drawing.Font(ptFont_Button.FontFamily, 9, System.Drawing.FontStyle.Bold)
            '   9.5
            Case 1
                Friend_Index_Button.Font = New System.Drawing.Font(ptFont_Button.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
            '   10
            Case 2
                Friend_Index_Button.Font = New System.Drawing.Font(ptFont_Button.FontFamily, 10, System.Drawing.FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New System.Drawing.Font(ptFont_Button.FontFamily, 9, System.Drawing.FontStyle.Bold)
        End Select
        ' The image button's font size is fixed at 5.25 with the default style, independent of
        ' option 25.
        Friend_Index_Image_Button.Font = New System.Drawing.Font(ptFont_Image.FontFamily, 5.25)
        ' The previous fonts are disposed only when a new object has replaced them, so the font
        ' now on the control is never disposed.
        If ptFont_Button IsNot Friend_Index_Button.Font Then ptFont_Button.Dispose()
        If ptFont_Image IsNot Friend_Index_Image_Button.Font Then ptFont_Image.Dispose()
        '                   インデックス情報のステータス
        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Status
            '                                                                  使用中，休止中，削除中
            Case "A", "D", "H"
                '                                                                  インデックスの種別
                Select Case dtIndex(dtIndex_Form_028_Entry - 1).Index_Type
                    '                                                                  種別：単一行
                    Case "S"
                        ' For "A", "D" and "H" entries the label always starts with Button_01 and
                        ' Button_02 on two lines. An Index_Type outside "S", "M", "L" or "X"
                        ' leaves the previous text.
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                    '                                                                  種別：複数行
                    Case "M"
                        ' For "M", Fuka_Line takes precedence: "Y" appends Button_04 only.
                        ' Button_03 is appended only when Fuka_Line is "N" and Comment_Line is
                        ' "Y", and values other than "N" or "Y" add nothing.
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                        '                                                                  ふか線での切り替え
                        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Fuka_Line
                            Case "N"
                                '                                                                  コメントでの切り替え
                                Select Case dtIndex(dtIndex_Form_028_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                                   ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                           ptButton_Index.Button_04
                        End Select
                    '                                                                  種別：ロング形式
                    Case "L"
                        ' For "L" (and "X" below, which does the same steps) the two checks are
                        ' independent. With both set to "Y" the label reads Button_01, Button_02,
                        ' Button_04, Button_03 in that order.
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                        '                                                                  ふか線での切り替え
                        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                           ptButton_Index.Button_04
                        End Select
                        '                                                                  コメントでの切り替え
                        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                           ptButton_Index.Button_03
                        End Select
                    '                                                                  種別：クロス形式
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                        '                                                                  ふか線での切り替え
                        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                           ptButton_Index.Button_04
                        End Select
                        '                                                                  コメントでの切り替え
                        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                           ptButton_Index.Button_03
                        End Select
                End Select

                Select Case dtIndex(dtIndex_Form_028_Entry - 1).Status
                    '                                                                   使用中
                    Case "A"

                        ' Active entries take their colours from Color_Mode: "N" picks option
                        ' colours by ID, "S" uses the entry's own palette numbers, and any other
                        ' value keeps the current colours.
                        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Color_Mode
                            Case "N"
                                ' "F"/"W" get the folder colours and "C"/"L"/"U" the shortcut
                                ' colours. Every other ID, including "D", gets the file colours.
                                Select Case dtIndex(dtIndex_Form_028_Entry - 1).ID
                                    '                                                       パス情報
                                    Case "F", "W"
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    '                                                       ショートカット情報
                                    Case "C", "L", "U"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    '                                                       アプリケーション情報
                                    Case Else
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                '                                                               バックグラウンド
                                If dtIndex(dtIndex_Form_028_Entry - 1).Color_B_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_028_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No,
                                                                                   dtIndex_Color(ptColor_No - 1).Color_R_No,
                                                                                   dtIndex_Color(ptColor_No - 1).Color_G_No,
                                                                                   dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                                '                                                               フォアグラウンド
                                If dtIndex(dtIndex_Form_028_Entry - 1).Color_F_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_028_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No,
                                                                                   dtIndex_Color(ptColor_No - 1).Color_R_No,
                                                                                   dtIndex_Color(ptColor_No - 1).Color_G_No,
                                                                                   dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                        End Select
                    '                                                                   休止中
                    Case "H"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    '                                                                   削除中
                    Case "D"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                    Case Else
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                End Select

                ' Image_Number is 1-based into whichever icon table Image_ID selects below; it is
                ' unused for checked or "D" entries.
                ptImage_Number = dtIndex(dtIndex_Form_028_Entry - 1).Image_Number
                ' A checked entry shows list image 9 whatever its status. Otherwise a "D" entry
                ' shows list image 7, and other entries take their icon from the table Image_ID
                ' names, or no image for an unknown Image_ID.
                Select Case dtIndex(dtIndex_Form_028_Entry - 1).Check
                    '   チェックあり
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    '   チェックなし
                    Case Else
                        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_028_Entry - 1).Image_ID
                                    '   ないまーた
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_Number - 1).Image
                                    '   フォルダー
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_Number - 1).Image
                                    '   イメージ
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_Number - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_Number - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            '   未使用エントリー
            Case "N"
                ' An unused slot takes its text, colours, icon and alignment from the shared
                ' dtIndex_Not_Use settings; ptButton_Index is not read.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_028_Entry - 1).Check
                    '   チェックあり
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    '   チェックなし
                    Case Else
                        ' Icon mode "S" shows the shared unused-slot image; any other mode clears
                        ' the background image.
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            '   未使用エントリー表示モード
                            Case "S"
                                Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image

                            '   表示モード以外
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select

                End Select

                ' Only the "N" and "Z" branches set TextAlign; "A", "D" and "H" entries keep
                ' whatever alignment the button already has.
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
            '   削除エントリー
            Case "Z"
                ' A "Z" slot differs from "N" only in using the delete colours instead of the
                ' unused-slot colours.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_028_Entry - 1).Check
                    '   チェックあり
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    '   チェックなし
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            '   未使用エントリー表示モード
                            Case "S"
                                Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            '   表示モード以外
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
        End Select
        '   インデックス情報アンカー
        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Anchor
            '   インデックス情報アンカー：アンカー
            Case "A"
                ' The anchor flag only changes the image button's backing colour: gray for "A" and
                ' black for anything else.
                Friend_Index_Image_Button.BackColor = Color.Gray
            '   インデックス情報アンカー：いいえ
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' Clears any text on the image button so only its background image shows.
        Friend_Index_Image_Button.Text = ""
    End Sub

    ''' <summary>
    ''' Handles hover over the form and both buttons. In Menu mode a used entry widens to its stored
    ''' width and becomes "O", while unused or deleted slots stay as they are. Mente and Update do
    ''' nothing, and nothing here collapses the tab again.
    ''' </summary>
    Private Sub Friend_Index_028_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                '                                                      未使用エントリー以外のエントリー
                If Not (dtIndex(dtIndex_Form_028_Entry - 1).Status = "N" Or
                    dtIndex(dtIndex_Form_028_Entry - 1).Status = "Z") Then
                    Me.Width = dtIndex(dtIndex_Form_028_Entry - 1).Width             '           横幅
                    dtIndex(dtIndex_Form_028_Entry - 1).Mode = "O"
                End If
            Case "Mente"

            Case "Update"

        End Select
    End Sub

    '   ボタン　クリック
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button is disabled while the mode's branch runs and re-enabled afterwards. "Update"
        ' mode does nothing in between.
        Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            '   モード：メニュー
            Case "Menu"
                Friend_Index_Button_Click_Proc_Menu()
            '   モード：メンテナンス
            Case "Mente"
                Friend_Index_Button_Click_Proc_Mente()
            '   モード：アップデート
            Case "Update"
        End Select
        Friend_Index_Button.Enabled = True
    End Sub

    '   ボタン　クリック　モード：メニュー
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' One ProcessStartInfo is filled only by the folder option-0 branch and the "D"/"P"
        ' branch; the other branches call Process.Start overloads directly.
        Dim url As New System.Diagnostics.ProcessStartInfo()

        '   インデックスエントリーのステータス
        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Status
            '   アクティブ
            Case "A", "H"
                '   インデックスエントリーが　ＩＤ情報ならば
                Select Case dtIndex(dtIndex_Form_028_Entry - 1).ID
                    '   フォルダ情報ならば
                    Case "F", "W"
                        ' Folder entries: option 29 = 0 saves the path through the registry
                        ' routine and starts Friend_of_Filer.exe from the program home directory
                        ' with only "1 REG" on its command line. Any other value opens the path in
                        ' Explorer.
                        Select Case dtOption_Select_29
                            '   据え置き： レジストリにパスを保存し，据え置き型のフォルダアクセスを実行
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_028_Entry - 1).Path    '   フォルダパス
                                Call Friend_Module_Registry_Sub_Folder_Save()           '   フォルダ情報をレジストリに保存
                                url.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                url.Arguments = "1 REG"
                                ' The history is updated only after a start call that did not
                                ' throw; a failure instead shows a warning beside this tab.
                                Try
                                    System.Diagnostics.Process.Start(url)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_028_Entry - 1).Path        'ヒストリーへのパス登録
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '   ショートカットアクセスエラーメッセージ
                                    dtShort_Msg_Top = Me.Top
                                    ' The message routine takes its position, width and text from
                                    ' the shared dtShort_Msg fields, so all four are set before
                                    ' the call. Left is this form's right edge, placing the
                                    ' message just beside the tab.
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            ' エクスプローラーでのフォルダアクセス
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_028_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_028_Entry - 1).Path        'ヒストリーへのパス登録
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '   ショートカットアクセスエラーメッセージ
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                    '   コントロール情報ならば
                    Case "C"
                        Try
                            ' Control entries ignore Path, open the control panel and add no
                            ' history record.
                            Call System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            '   ショートカットアクセスエラーメッセージ
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf &
                                      "コントロールパネルにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    'ショートカット情報ならば，またはＵＲＬならば
                    Case "L", "U"
                        Try
                            ' Shortcut and URL entries pass the stored path itself to
                            ' Process.Start, with no separate program or arguments.
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_028_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_028_Entry - 1).Path        'ヒストリーへのパス登録
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            '   ショートカットアクセスエラーメッセージ
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                      "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For "D" entries with Image_ID "P", Image_Number picks a dtParg_Icon
                        ' record whose Path is the program to start. The entry path is wrapped in
                        ' double quotes so a path with spaces, such as C:\a b\x.txt, stays one
                        ' argument. Other Image_IDs open the path through Explorer.
                        Select Case dtIndex(dtIndex_Form_028_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_028_Entry - 1).Image_Number
                                url.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                url.Arguments = """" & dtIndex(dtIndex_Form_028_Entry - 1).Path & """"
                                Try
                                    Call System.Diagnostics.Process.Start(url)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_028_Entry - 1).Path        'ヒストリーへのパス登録
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '   ショートカットアクセスエラーメッセージ
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_028_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_028_Entry - 1).Path        'ヒストリーへのパス登録
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '   ショートカットアクセスエラーメッセージ
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select

            '   削除中の場合のメッセージ
            Case "D"
                ' Deleted entries launch nothing and only show a 300-wide message.
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                      "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            '   未使用エントリーの場合のメッセージ
            Case "N", "Z"
                ' Unused and deleted-slot entries also launch nothing; any status not listed here
                ' does nothing at all.
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                      "未登録のエントリです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        ' Every Menu click, whether it launched, failed or only warned, collapses this tab to 24
        ' wide with Mode "C" and then calls Friend_Menu_Form's
        ' Friend_Public_Sub_Index_Close_Reqest.
        Me.Width = 24
        dtIndex(dtIndex_Form_028_Entry - 1).Mode = "C"

        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    '   ボタン　クリック　モード：メンテナンス
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        ' Toggles the Check flag between "C" and a single space; any other value, including an
        ' empty string, becomes "C". The repaint then shows or removes list image 9.
        If dtIndex(dtIndex_Form_028_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_028_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_028_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()

    End Sub

    '   イメージボタン　クリック
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            '   モード：メニュー
            Case "Menu"
                ' In Menu mode the image button toggles the tab by its stored Mode: "C" widens it
                ' to the stored width, and any other value narrows it to 24 and records "C".
                ' Unlike hover, this also applies to unused slots.
                If dtIndex(dtIndex_Form_028_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_028_Entry - 1).Width             '           横幅
                    dtIndex(dtIndex_Form_028_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_028_Entry - 1).Mode = "C"
                End If
            '   モード：メンテナンス
            Case "Mente"
        End Select
    End Sub

    '   マウス   押す      右押し
    '   ボタンの種類
    '                                                                               左押し
    '                                                                               中央押し
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        '   マウス右押しならば
        If e.Button = MouseButtons.Right Then
            '   動作モード
            Select Case dtIndex_Form_Proc_Mode
                '   動作モード：メニュー
                Case "Menu"
                    ' A Menu right click opens the property window only for used entries, while a
                    ' Mente right click opens maintenance. Update mode and other mouse buttons do
                    ' nothing.
                    Select Case dtIndex(dtIndex_Form_028_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                '   動作モード：メンテナンス
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unused or deleted slots only get a warning. Otherwise the entry, this tab's position and its
    ''' button record are handed over through shared variables, the update dialog runs modally, and
    ''' the edits are copied back only when dtUpdate_Form_Return is "N". Any other return value
    ''' discards them.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        '   未使用エントリー　ならば
        If dtIndex(dtIndex_Form_028_Entry - 1).Status = "N" Or
            dtIndex(dtIndex_Form_028_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf &
                          "未使用のインデックスはメンテナンスできません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            '   使用エントリーならば
        Else
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_028_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' ShowDialog blocks until the dialog closes, so dtUpdate_Form_Return is read only
            ' after the dialog has finished; the default form instance is then disposed.
            Call Friend_Mente_Index_Update_Form.ShowDialog()
            Call Friend_Mente_Index_Update_Form.Dispose()

            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_028_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                ' After an accepted edit, Folder_Mente_Form's Friend_Public_Sub_Index_Close_Reqest
                ' is called.
                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub

    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' The property form receives the entry through the shared dtIndex_Property; Show is
        ' modeless, so this returns at once.
        dtIndex_Property = dtIndex(dtIndex_Form_028_Entry - 1)
        Call Friend_Property_Messge_Form.Show()
    End Sub

    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragEnter

        ' Only file-drop data gets the Copy effect; anything else keeps the effect None, so
        ' DragDrop is not raised for it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Collects the dropped paths into dtDrop_Path: existing folders as "P" and existing files as
    ''' "F", skipping paths that are neither. It stops once two are recorded and sets the status to
    ''' "O". Example: [folder, missing, file1, file2] gives folder in slot 1, file1 in slot 2, count
    ''' 2, status "O", and file2 is never checked.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragDrop
        Dim files() As String

        'ドラッグ＆ドロップイベント中の タイマードロップを停止
        Friend_Drop_Timer_028.Stop()
        ' The timer is stopped first so a tick left from an earlier drop cannot act while the
        ' shared drop state below is reset and refilled.
        Friend_Drop_Timer_028.Enabled = False

        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            'ドロップされたすべてのファイル名を取得する
            files = CType(e.Data.GetData(DataFormats.FileDrop), String())

            Dim stPath As String
            For Each stPath In files
                'ドロップされたものがフォルダならば
                If System.IO.Directory.Exists(stPath) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = stPath
                    'ドロップされたものが普通のファイルならば
                ElseIf System.IO.File.Exists(stPath) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = stPath
                End If
                ' Checked after every path, so at most two slots of dtDrop_Path are written per
                ' drop.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next stPath
            'ドラッグされたデータ形式を調べ、ファイルならドロップを許可する
            e.Effect = System.Windows.Forms.DragDropEffects.Copy
        End If
        'Timer 有効
        Friend_Drop_Timer_028.Interval = 500
        ' The timer is restarted even when nothing was collected, so its tick also reports an
        ' empty drop.
        Friend_Drop_Timer_028.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs once per drop because it stops its own timer. With paths collected, the count is forced
    ''' to 1, so only the first path becomes a new entry even when two were stored. That entry then
    ''' overwrites this slot, and Folder_Mente_Form's Friend_Public_Sub_Index_Close_Reqest is
    ''' called. With nothing collected, only a warning is shown.
    ''' </summary>
    Private Sub Friend_Drop_Timer_028_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_028.Tick
        'Timer 停止
        Friend_Drop_Timer_028.Stop()
        Friend_Drop_Timer_028.Enabled = False

        '   引き込みエントリーがあったならば
        If dtDrop_Index_Use_Entry > 0 Then

            dtDrop_Index_Use_Entry = 1
            '   マスタ　ＩＮＤＥＸ　の高さ　ランクアップ
            Call Friend_Module_Master_Index_Height_Size_Make()

            ' dtDrop_Index_Entry is a shared variable used as the loop counter, so its value after
            ' the loop is visible outside this form.
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' dtIndex_Param carries the drop record into the two module routines, and the
                ' record is read back from dtIndex_Param afterwards.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                '   新規エントリー制作
                Call Friend_Module_New_Index_Make()
                '   新規エントリーボタン制作
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next

            ' The whole slot is replaced by the new record, and only the anchor flag carries over:
            ' "A" stays "A" and any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_028_Entry - 1).Anchor
                '   アンカー
                Case "A"
                    dtIndex(dtIndex_Form_028_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_028_Entry - 1).Anchor = "A"
                '   アンカー以外
                Case Else
                    dtIndex(dtIndex_Form_028_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_028_Entry - 1).Anchor = "N"
            End Select
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            dtShort_Msg_Top = Me.Top
            ' This warning sits 36 to the right of the form's left edge rather than at its right
            ' edge like the other messages.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub

End Class
