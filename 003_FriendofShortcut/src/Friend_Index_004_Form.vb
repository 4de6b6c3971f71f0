' Drives one tab of the index strip: a small form whose geometry, caption, colours and icon are
' read from slot dtIndex_Form_004_Entry of the shared dtIndex array, and whose caption lines come
' from slot 4 of dtButton_Index. Other code steers it by setting dtIndex_Form_004_Mode and then
' calling Friend_Index_004_Control. dtIndex_Form_Proc_Mode decides whether clicks launch the
' registered target ("Menu") or edit the entry ("Mente"). A width of 24 stands for the closed tab
' and the entry's own Width for the open one, and each change is mirrored into the entry's Mode.
' File drops are buffered in shared arrays and turned into a new entry by a timer tick after the
' drop event.
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Public Class Friend_Index_004_Form
    ''' <summary>
    ''' Fixed 1-based slot into dtButton_Index, so 4 selects element 3; it is independent of
    ''' dtIndex_Form_004_Entry, which picks the slot in dtIndex.
    ''' </summary>
    Private ptButton_Entry As Short = 4
    ''' <summary>
    ''' Caption lines Button_01 to Button_04 for this tab. Friend_Image_SetUP reads them, they are
    ''' handed to the update dialog through dtButton_Edit, and they are replaced from it when that
    ''' dialog returns "N".
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    '*****************************************************************
    '  Friend_Index_Form_Load
    '
    '  機能：ボーラムのロード時に発生するイベント
    '  注意；
    '  備考： 
    '  戻り値: なし
    '  
    '*****************************************************************
    Private Sub Friend_Index_004_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '**業務処理部 **

        'Form各部にオプションの設定情報の反映
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        'Formの表示位置の復元
        Me.Top = dtIndex(dtIndex_Form_004_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_004_Entry - 1).Left
        ' The Width restored here is the open width. Closing only overwrites Me.Width with 24 and
        ' never the stored value, which is why every reopen reads it back from the entry.
        Me.Width = dtIndex(dtIndex_Form_004_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_004_Entry - 1).Height

        ' The caption lines are fetched and the button is painted before the mode switch below,
        ' because Friend_Image_SetUP builds the text from ptButton_Index and reads the entry's
        ' Status, Check and Anchor.
        Me.Text = "Friend of Shortcut_Index_004_Proc"

        'インデックスの表示文字列
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        'インデックスボタンのイメージ設定
        Call Friend_Image_SetUP()

        'Formモードがクローズならクローズにする
        Select Case dtIndex_Form_004_Mode
            ' Closed mode collapses the form to the 24-pixel strip and records "C" in the entry,
            ' whatever its status.
            Case "C"
                '幅の縮小
                Me.Width = 24
                dtIndex(dtIndex_Form_004_Entry - 1).Mode = "C"
            ' In open mode, unused ("N") and unusable ("Z") entries get special handling; any
            ' other status simply opens and records "O".
            Case "O"
                Select Case dtIndex(dtIndex_Form_004_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            ' In Menu mode an empty entry cannot receive drops, and option 49
                            ' decides whether it starts open (0) or collapsed (1). Any other
                            ' option value leaves both the width and Mode untouched.
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False           'オープンエントリーのドロップは不許可
                                '表示モードによる処理
                                Select Case dtOption_Select_49                  '常に開く/閉じる
                                    Case 0
                                        '常に開く
                                        dtIndex(dtIndex_Form_004_Entry - 1).Mode = "O"
                                    Case 1
                                        'クローズ
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_004_Entry - 1).Mode = "C"
                                End Select
                            ' In Mente mode only an unused "N" entry accepts a dropped file or
                            ' folder, which Friend_Index_Button_DragDrop turns into a new entry;
                            ' the tab always opens.
                            Case "Mente"
                                If dtIndex(dtIndex_Form_004_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True        '未使用エントリーのドロップは許可
                                Else
                                    Friend_Index_Button.AllowDrop = False       '使用不可エントリーのドロップは不許可
                                End If
                                '表示モードによる処理
                                'ワーク情報の更新と表示モードの退避
                                dtIndex(dtIndex_Form_004_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        'ワーク情報の更新と表示モードの退避
                        dtIndex(dtIndex_Form_004_Entry - 1).Mode = "O"
                End Select
            ' Any other mode value leaves the restored geometry and the entry's Mode as they were.
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' Command entry point for other forms: the caller sets dtIndex_Form_004_Mode and calls this.
    ''' "O" opens, "S" applies selection colours, "R" repaints, "C" closes, "E" runs the click and
    ''' "T" shuts the form. The geometry is restored first for every command, so a tab closed at
    ''' width 24 comes back at its stored Width even under "S" or "R".
    ''' </summary>
    Public Sub Friend_Index_004_Control()
        '**業務処理部**

        'Formの表示位置の復元
        Me.Top = dtIndex(dtIndex_Form_004_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_004_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_004_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_004_Entry - 1).Height

        'Formモードがクローズならクローズにする
        Select Case dtIndex_Form_004_Mode
            Case "O"
                ' The open width is applied first so that the option 49 branch below can still
                ' collapse the tab to 24.
                Me.Width = dtIndex(dtIndex_Form_004_Entry - 1).Width
                ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                Select Case dtIndex(dtIndex_Form_004_Entry - 1).Status
                    Case "N", "Z"
                        If dtIndex(dtIndex_Form_004_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True        '未使用エントリーのドロップは許可
                        Else
                            Friend_Index_Button.AllowDrop = False       '使用中のエントリーへのドロップは不許可
                        End If
                        ' For an empty tab in Menu mode, option 49 overrides the open command: 1
                        ' collapses it to 24 and records "C". A proc mode other than Menu or Mente
                        ' leaves Mode unchanged.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                '表示モードによる処理
                                Select Case dtOption_Select_49              '常に開く/閉じる
                                    Case 0
                                        '常に開く
                                        dtIndex(dtIndex_Form_004_Entry - 1).Mode = "O"
                                    Case 1
                                        'クローズ
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_004_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                'ワーク情報の更新と表示モードの退避
                                dtIndex(dtIndex_Form_004_Entry - 1).Mode = "O"
                            Case Else
                        End Select
                    ' A registered entry opens with no further checks, and its drop permission is
                    ' left as it was.
                    Case Else
                        'ワーク情報の更新と表示モードの退避
                        dtIndex(dtIndex_Form_004_Entry - 1).Mode = "O"
                End Select
            ' The selection highlight only changes colours; Mode and width are not touched, and
            ' the next "R" command repaints with the status colours.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                ' Repaints after entry or option data changed elsewhere. The caption lines are not
                ' re-read from dtButton_Index, so ptButton_Index keeps the value loaded in Load or
                ' set by the update dialog.
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_004_Entry - 1).Mode = "C"
            ' Execute marks the entry open and then runs the same handler as a user click. In Menu
            ' mode that launches the target and closes the tab again; in Mente mode it toggles the
            ' check mark.
            Case "E"
                dtIndex(dtIndex_Form_004_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            ' Mode "T" is left in the shared entry, where other code can read it, before the form
            ' closes and is disposed.
            Case "T"
                dtIndex(dtIndex_Form_004_Entry - 1).Mode = "T"
                Me.Close()
                MyBase.Dispose()
            ' These two codes are accepted but do nothing beyond the geometry restore above.
            Case "P", "Q"


        End Select


    End Sub
    '*****************************************************************
    '  Friend_Image_SetUP
    '
    '  機能：インデックスの状態に従ってボタンの形態を設定する
    '  注意:  
    '  備考： 
    '  戻り値: なし
    '  
    '*****************************************************************
    Private Sub Friend_Image_SetUP()
        '**業務処理部**

        'デフォルトの色のワーク
        Dim ptColor As Integer

        'ボタンのフォント
        Dim ptFont_Custome As System.Drawing.Font = Friend_Index_Button.Font
        Dim pcFont_Custome As System.Drawing.Font = Friend_Index_Image_Button.Font

        'ボタンフォントのサイズ設定
        Select Case dtOption_Select_25
            ' Option 25 chooses 9, 9.5 or 10 point bold. Any other value is written back as 0, so
            ' the shared option is corrected as well as the font.
            Case 0
                Friend_Index_Button.Font = New System.Drawing.Font(ptFont_Custome.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New System.Drawing.Font(ptFont_Custome.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New System.Drawing.Font(ptFont_Custome.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New System.Drawing.Font(ptFont_Custome.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button always gets a fixed 5.25 point font of its own family, whatever option
        ' 25 says.
        Friend_Index_Image_Button.Font = New System.Drawing.Font(pcFont_Custome.FontFamily, 5.25)
        ' Both buttons have just received new Font objects, so the fonts they replaced are
        ' disposed here; the IsNot test keeps a font that is still assigned from being disposed.
        If ptFont_Custome IsNot Friend_Index_Button.Font Then ptFont_Custome.Dispose()
        If pcFont_Custome IsNot Friend_Index_Image_Button.Font Then pcFont_Custome.Dispose()

        '***業務処理部**
        'インデックスボタンの表示
        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Status
            ' Registered entries (statuses "A", "D" and "H") build their caption from
            ' ptButton_Index, while "N" and "Z" below use the shared not-in-use text. Any other
            ' status leaves the caption, colours and icon as they were.
            Case "A", "D", "H"
                'インデックスにキャプションを設定する
                Select Case dtIndex(dtIndex_Form_004_Entry - 1).Index_Type
                    Case "S"
                        '第1行目が必須表示
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    Case "M"
                        '2行目以降の表示
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_004_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                    ' Types "L" and "X" can show both extra lines, Button_04 first and Button_03
                    ' after it. With both flags "Y" the caption has four lines: 01, 02, 04, 03.
                    Case "L"
                        '2行目以降の表示
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                    ' Same rules as "L". An Index_Type other than S, M, L or X leaves the button's
                    ' previous text in place.
                    Case "X"
                        '2行目以降の表示
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select
                ' Colours are chosen by status after the caption is built, so a deleted or held
                ' entry is always drawn in its status colours, whatever its Color_Mode.
                Select Case dtIndex(dtIndex_Form_004_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" uses the option colours for the entry's ID group, and "S"
                        ' uses the entry's own palette numbers. Any other value keeps the current
                        ' colours.
                        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Color_Mode
                            Case "N"
                                '通常の色の場合
                                Select Case dtIndex(dtIndex_Form_004_Entry - 1).ID
                                    Case "F", "W"
                                        '#########################################################################################
                                        '#処置変更インデックスの場合
                                        '#########################################################################################
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "C", "L", "U"
                                        '#########################################################################################
                                        '#共通操作パネルグループ
                                        '#########################################################################################
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        '#########################################################################################
                                        '#処置変更インデックス以外の場合
                                        '#########################################################################################
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                '色の設定のある場合
                                If dtIndex(dtIndex_Form_004_Entry - 1).Color_B_No > 0 Then
                                    ptColor = dtIndex(dtIndex_Form_004_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor _
                                        = Color.FromArgb(dtIndex_Color(ptColor - 1).Color_A_No, dtIndex_Color(ptColor - 1).Color_R_No, dtIndex_Color(ptColor - 1).Color_G_No, dtIndex_Color(ptColor - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_004_Entry - 1).Color_F_No > 0 Then
                                    ptColor = dtIndex(dtIndex_Form_004_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor _
                                        = Color.FromArgb(dtIndex_Color(ptColor - 1).Color_A_No, dtIndex_Color(ptColor - 1).Color_R_No, dtIndex_Color(ptColor - 1).Color_G_No, dtIndex_Color(ptColor - 1).Color_B_No)
                                End If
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
                '#########################################################################################
                '#インデックスエントリーの設定
                '#########################################################################################
                ptColor = dtIndex(dtIndex_Form_004_Entry - 1).Image_Number
                ' A Check value of "C" (toggled in Mente mode) takes precedence and shows image
                ' list entry 9. Otherwise a deleted status shows entry 7, and any other status
                ' uses Image_ID to pick the table: "A", "F", "I" or "P". Any other Image_ID clears
                ' the icon.
                Select Case dtIndex(dtIndex_Form_004_Entry - 1).Check
                    Case "C"
                        'インデックスにハンドカーソルを設定する
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Status
                            Case "D"
                                'インデックスにハンドカーソルを設定する
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                'インデックスにハンドカーソルを設定する
                                Select Case dtIndex(dtIndex_Form_004_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptColor - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptColor - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptColor - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptColor - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select

            ' For an unused entry, the caption, colours, icon and text alignment all come from the
            ' shared dtIndex_Not_Use settings, and ptButton_Index is not consulted.
            Case "N"
                ''インデックスボタンの設定
                'インデックスにキャプションを設定する
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                '#########################################################################################
                '#インデックス未使用のインデックスエントリーの設定
                '#########################################################################################
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_004_Entry - 1).Check
                    Case "C"
                        'インデックスにハンドカーソルを設定する
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        ' Index_Icon_Mode "S" shows the configured icon; any other mode shows
                        ' none.
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                ' Text_Mode "C" centres the text and anything else aligns it left. Registered
                ' entries never set TextAlign, so they keep whatever alignment was last applied.
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
            ' Status "Z" shares the unused caption, icon and alignment rules, but is painted in
            ' the deleted colours.
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_004_Entry - 1).Check
                    Case "C"
                        'インデックスにハンドカーソルを設定する
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

        End Select

        'インデックス開閉ボタンの表示
        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Anchor
            ' The image button background marks the anchor entry: gray for Anchor "A" and black
            ' for all others. Its text is cleared so it carries no caption.
            Case "A" '表示中のエントリーの場合、絞りを開いた状態
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                'インデックス開閉ボタンのセット
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""

    End Sub
    '*****************************************************************
    '  Friend_Index_Form_MouseEnter
    '
    '  機能：ポインタがフォーム上に入った時に発生するイベント
    '  注意；
    '  備考： 
    '  戻り値: なし
    '  
    '*****************************************************************
    Private Sub Friend_Index_004_Form_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter, Me.MouseEnter
        '**業務処理部**

        'Formモードがクローズならクローズにする
        Select Case dtIndex_Form_Proc_Mode
            ' Hovering opens a registered tab in Menu mode only. Empty tabs stay as they are,
            ' Mente mode ignores the hover, and nothing in this handler collapses the tab again.
            Case "Menu"
                If dtIndex(dtIndex_Form_004_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_004_Entry - 1).Status = "Z" Then

                Else
                    Me.Width = dtIndex(dtIndex_Form_004_Entry - 1).Width
                    dtIndex(dtIndex_Form_004_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
    End Sub
    '*****************************************************************
    '  Friend_Index_Button_Click
    '  Friend_Index_Image_Button_Click
    '
    '  機能：インデックスをクリックした時に発生するイベント
    '  注意； Menuモード時にはメニューから、Menteモードの時にはチェック変更
    '  備考： 
    '  戻り値: なし
    '  
    '*****************************************************************
    Private Sub Friend_Index_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Friend_Index_Button.Click
        'フォームコントロールの禁止
        Friend_Index_Button.Enabled = False

        ' The button stays disabled while the chosen routine runs and is re-enabled afterwards; a
        ' proc mode other than Menu or Mente does nothing.
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                '********************************************************
                '※業務処理部開始
                '********************************************************
                Call Friend_Index_Button_Click_Proc_Menu()

            Case "Mente"
                '********************************************************
                '※業務処理部開始
                '********************************************************
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select




        'フォームコントロールの許可
        Friend_Index_Button.Enabled = True

    End Sub

    ''' <summary>
    ''' Menu-mode click: launches the target according to the entry's Status and ID and reports
    ''' failures in the short message form. It always ends by collapsing this tab and calling
    ''' Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        '**** 変数定義 ****
        Dim ptStartInfo As New System.Diagnostics.ProcessStartInfo


        '********************************************************
        '※業務処理部開始
        '********************************************************
        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Status
            ' Only active and held entries launch anything, and the ID decides how Path is opened.
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_004_Entry - 1).ID

                    Case "F", "W"
                        ' With option 29 = 0, folders go to Friend_of_Filer.exe in
                        ' dcProgram_Home_Dir. Its arguments are the fixed "1 REG" and do not
                        ' contain the path, which is stored in dtOption_Folder_01 and saved to the
                        ' registry before the start. Any other option value opens Path in
                        ' Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                'ウィンドウナビゲーターで開く
                                'ビューのプロパティのワーク更新
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_004_Entry - 1).Path

                                'フォルダーの登録
                                Call Friend_Module_Registry_Sub_Folder_Save()

                                '名称に対して、プロセス（ボリューム登録）実行。
                                ptStartInfo.FileName = dcProgram_Home_Dir & "\" & "Friend_of_Filer.exe"
                                ptStartInfo.Arguments = "1" & " " & "REG"


                                ' History is updated only after Process.Start returns without an
                                ' exception; a failed start skips it and shows the warning
                                ' instead.
                                Try
                                    'GUIプロセスの起動
                                    System.Diagnostics.Process.Start(ptStartInfo)
                                    '履歴へフォルダを登録する
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_004_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    'ショートメッセージの登録と表示
                                    dtShort_Msg_Top = Me.Top
                                    ' The short message is placed at the tab's top right edge. Its
                                    ' text starts with "*", "W" and a space before the title line,
                                    ' and every warning in this form uses the same layout.
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*" _
                                                & "W" _
                                                & " " _
                                                & "ショートカットの実行" _
                                                & vbCrLf _
                                                & "登録されたフォルダにアクセスできません。" _
                                                & ""
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            ' Path is quoted so that a folder name containing spaces reaches
                            ' Explorer as one argument.
                            Case Else
                                'エクスプローラーで開く
                                Try
                                    'GUIプロセスの起動
                                    'ファイルパスよりフォルダーパスを抽出してフォルダーとファイナの登録を行う。
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & dtIndex(dtIndex_Form_004_Entry - 1).Path & """")
                                    '履歴へフォルダを登録する
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_004_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    'ショートメッセージの登録と表示
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*" _
                                                & "W" _
                                                & " " _
                                                & "ショートカットの実行" _
                                                & vbCrLf _
                                                & "登録されたフォルダにアクセスできません。" _
                                                & ""
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                    ' Starting the control panel records no history.
                    Case "C"
                        '#############################################################################################
                        'コントロールパネル起動
                        '#############################################################################################
                        Try
                            'GUIプロセスの起動
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            'ショートメッセージの登録と表示
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*" _
                                        & "W" _
                                        & " " _
                                        & "コントロールパネルの展開" _
                                        & vbCrLf _
                                        & "コントロールパネルにアクセスできません。" _
                                        & ""
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' IDs "L" and "U" pass Path itself as the file name with no arguments. A path
                    ' that cannot be started raises an exception and shows the warning.
                    Case "L", "U"

                        Try
                            'GUIプロセスの起動
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_004_Entry - 1).Path)
                            '履歴へフォルダを登録する
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_004_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            'ショートメッセージの登録と表示
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*" _
                                        & "W" _
                                        & " " _
                                        & "ショートカットの実行" _
                                        & vbCrLf _
                                        & "登録されたショートカットにアクセスできません。" _
                                        & ""
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' ID "D" with Image_ID "P" opens Path with the program registered in
                    ' dtParg_Icon, chosen by the 1-based Image_Number, which is also left in
                    ' dtParg_Icon_Entry. For example, Image_Number 2 runs dtParg_Icon(1).Path with
                    ' the quoted Path as its only argument. Other Image_IDs open Path in Explorer.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_004_Entry - 1).Image_ID
                            Case "P"

                                'プロセスのエントリー番号を退避
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_004_Entry - 1).Image_Number
                                'パスパラメータの受渡し
                                ptStartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptStartInfo.Arguments = """" & dtIndex(dtIndex_Form_004_Entry - 1).Path & """"

                                Try
                                    'GUIプロセスの起動
                                    System.Diagnostics.Process.Start(ptStartInfo)
                                    '履歴へフォルダを登録する
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_004_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    'ショートメッセージの登録と表示
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*" _
                                                & "W" _
                                                & " " _
                                                & "ショートカットの実行" _
                                                & vbCrLf _
                                                & "登録されたフォルダにアクセスできません。" _
                                                & ""
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    'GUIプロセスの起動
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & dtIndex(dtIndex_Form_004_Entry - 1).Path & """")
                                    '履歴へフォルダを登録する
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_004_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    'ショートメッセージの登録と表示
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*" _
                                                & "W" _
                                                & " " _
                                                & "ショートカットの実行" _
                                                & vbCrLf _
                                                & "登録されたファイルにアクセスできません。" _
                                                & ""
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' Deleted and empty entries only show a warning, but they still fall through to the
            ' close steps below.
            Case "D"
                'ショートメッセージの登録と表示
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*" _
                            & "W" _
                            & " " _
                            & "ショートカットの実行" _
                            & vbCrLf _
                            & "削除されたショートカットです。" _
                            & ""
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                'ショートメッセージの登録と表示
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*" _
                            & "W" _
                            & " " _
                            & "ショートカットの実行" _
                            & vbCrLf _
                            & "未登録のエントリです。" _
                            & ""
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        'インデックスのクローズ
        Me.Width = 24
        ' Mode "C" is stored along with the 24 width after every Menu click, whether the launch
        ' succeeded, failed or only warned.
        dtIndex(dtIndex_Form_004_Entry - 1).Mode = "C"
        'インデックスのクローズ要求
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()


    End Sub
    ''' <summary>
    ''' Mente-mode click toggles the entry's Check: "C" becomes a single space, and any other value
    ''' becomes "C". It then repaints so the checked icon appears or disappears.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        '**** 変数定義 ****

        '********************************************************
        '※業務処理部開始
        '********************************************************
        If dtIndex(dtIndex_Form_004_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_004_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_004_Entry - 1).Check = "C"
        End If

        'インデックスエントリイメージの設定
        Call Friend_Image_SetUP()

    End Sub
    ''' <summary>
    ''' In Menu mode, clicking the image button toggles the tab between the 24 strip and its stored
    ''' Width, keeping Mode in step; in Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Friend_Index_Image_Button.Click
        '********************************************************
        '※業務処理部開始
        '********************************************************
        'Formモードがクローズならクローズにする
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_004_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_004_Entry - 1).Width
                    dtIndex(dtIndex_Form_004_Entry - 1).Mode = "O"
                Else
                    'ワーク情報の更新と表示モードの退避
                    Me.Width = 24
                    dtIndex(dtIndex_Form_004_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select

    End Sub

    ''' <summary>
    ''' Reacts to the right button only. In Menu mode a registered entry opens its property window
    ''' and an empty one is ignored; in Mente mode the maintenance routine decides, including the
    ''' warning for empty entries.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles Friend_Index_Button.MouseDown
        '********************************************************
        '※業務処理部開始
        '********************************************************
        'マウスイベント　マウス右クリック認知
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_004_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()

                    End Select

                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mente right-click: empty entries get a warning. Otherwise the entry and caption lines go to
    ''' the update dialog through shared work variables, and they are written back only when the
    ''' dialog leaves "N" in dtUpdate_Form_Return.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If dtIndex(dtIndex_Form_004_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_004_Entry - 1).Status = "Z" Then
            'ショートメッセージの登録と表示
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*" _
                        & "W" _
                        & " " _
                        & "インデックスのメンテナンス" _
                        & vbCrLf _
                        & "未使用のインデックスはメンテナンスできません。" _
                        & ""
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else

            '更新ダイアログの呼び出し
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_004_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' ShowDialog blocks until the dialog closes, so the result checked below is already
            ' set. Disposing the default instance right after means the next call builds a fresh
            ' one.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            '更新された場合
            If dtUpdate_Form_Return = "N" Then
                'インデックス情報の更新
                dtIndex(dtIndex_Form_004_Entry - 1) = dtIndex_Update
                ' After the write-back, all tabs are asked to close through
                ' Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest; this tab is not
                ' repainted here.
                ptButton_Index = dtButton_Edit
                '全てのインデックスをクローズする
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If

        End If


    End Sub
    ''' <summary>
    ''' Menu right-click places the entry in dtIndex_Property and shows the property form modeless,
    ''' so this handler returns at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        'インデックス情報ワークへのエントリーコピーと起動
        dtIndex_Property = dtIndex(dtIndex_Form_004_Entry - 1)
        Friend_Property_Messge_Form.Show()

    End Sub


    '*****************************************************************
    '  Friend_Index_CM_Button_Drop
    '
    '  機能：ボタンコントロールへのドロップ時の発生するイベント
    '  注意；
    '  備考： 
    '  戻り値: なし
    '  
    '*****************************************************************
    Private Sub Friend_Index_Button_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragEnter
        '**** 変数定義 ****

        '********************************************************
        '※業務処理部開始
        '********************************************************
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) Then
            ' Only file-system drops get the Copy effect; anything else keeps the default effect,
            ' and the drop is refused. AllowDrop itself is set in Load and Control.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    ''' <summary>
    ''' Records the dropped paths in dtDrop_Path and arms Friend_Drop_Timer_004, whose Tick builds
    ''' the entry, so the drop event itself returns quickly.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragDrop
        '**** 変数定義 ****
        Dim ptFileName As String

        '********************************************************
        '※業務処理部開始
        '********************************************************
        Friend_Drop_Timer_004.Stop()
        ' Stopping the timer first restarts the 500 ms delay if another drop arrives before the
        ' previous Tick.
        Friend_Drop_Timer_004.Enabled = False
        '　初期値のセット
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) Then
            Dim ptFileNames = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            '*** 複数の場合
            For Each ptFileName In ptFileNames
                ' Folders are recorded with Mode "P" and files with "F"; names that are neither
                ' are skipped without being counted.
                If System.IO.Directory.Exists(ptFileName) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFileName
                ElseIf System.IO.File.Exists(ptFileName) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFileName
                Else

                End If
                ' Recording stops once a second path is stored, and dtDrop_Index_Status becomes
                ' "O", so at most two slots of dtDrop_Path are written. For example, dropping a
                ' folder, a file and another file stores the folder and the first file.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            ' Copy is reported even when no dropped name existed; the Tick then finds a count of 0
            ' and shows the warning.
            e.Effect = DragDropEffects.Copy

        Else
        End If
        ' The timer is re-armed after every drop, FileDrop or not, and the Tick sorts out whether
        ' anything was recorded.
        Friend_Drop_Timer_004.Interval = 500
        Friend_Drop_Timer_004.Enabled = True

    End Sub

    '*****************************************************************
    '  Friend_Drop_Timer_004_Tick
    '
    '  機能：
    '  注意；
    '  備考： 
    '  戻り値: なし
    '  
    '*****************************************************************
    Private Sub Friend_Drop_Timer_004_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Drop_Timer_004.Tick
        '**** 変数定義 ****

        '********************************************************
        '※業務処理部開始
        '********************************************************
        '時間のストップ
        Friend_Drop_Timer_004.Stop()
        ' The timer is stopped at once so that each drop produces a single Tick.
        Friend_Drop_Timer_004.Enabled = False
        ' Even when two paths were recorded, the count is forced to 1, so only the first dropped
        ' path becomes this tab's entry and the loop below runs once.
        If dtDrop_Index_Use_Entry > 0 Then
            'インデックスの場合、自分のインデックスエントリーに移算に登録する
            '*** 複数の場合
            dtDrop_Index_Use_Entry = 1

            'ドロップで作成するインデックスエントリーの操作パネルの高さのサイズ決定
            Call Friend_Module_Master_Index_Height_Size_Make()
            ' dtIndex_Param carries the drop record into Friend_Module_New_Index_Make and
            ' Friend_Module_New_Index_Button_Make and back out, and the result is stored in
            ' dtIndex_Drop. The height is computed beforehand by
            ' Friend_Module_Master_Index_Height_Size_Make.
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                'インデックス情報へ指定されたパス情報を収容
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                ''インデックスの作成
                Call Friend_Module_New_Index_Make()
                'インデックスボタンの作成
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The new entry replaces this tab's slot entirely, so its Anchor is set again
            ' afterwards: "A" stays "A", and any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_004_Entry - 1).Anchor
                Case "A"
                    'アンカーエントリーの場合

                    'ドロップインデックス情報からクラス情報へ
                    dtIndex(dtIndex_Form_004_Entry - 1) = dtIndex_Drop(0)
                    'アンカーエントリーの保持
                    dtIndex(dtIndex_Form_004_Entry - 1).Anchor = "A"
                Case Else
                    'アンカーエントリー以外の場合
                    'ドロップインデックス情報からクラス情報へ
                    dtIndex(dtIndex_Form_004_Entry - 1) = dtIndex_Drop(0)
                    'アンカーエントリーの保持
                    dtIndex(dtIndex_Form_004_Entry - 1).Anchor = "N"
            End Select
            ''全てのインデックスをクローズする
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            'インデックスの登録がない場合
            'ショートメッセージの登録と表示
            dtShort_Msg_Top = Me.Top
            ' With no usable path, the warning is placed 36 pixels right of the tab's left edge
            ' rather than at its current width.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*" _
                        & "W" _
                        & " " _
                        & "インデックスに登録する情報がありません。" _
                        & ""
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub

End Class
