' Drives one shortcut index slot, entry 38, shown as a small form with a text button and an image
' button whose bounds, status, colours and icon come from the shared dtIndex table. Load and the
' public Friend_Index_038_Control read the shared dtIndex_Form_038_Mode command and then restore
' full width, narrow the form to a 24-pixel strip, highlight it, redraw it, click it or close it,
' while Friend_Image_SetUP rebuilds text, colours and icons from the entry. In "Menu" mode a click
' launches the entry's folder, file, link or control panel and records history, then narrows the
' form and asks the menu form to close its indexes. In "Mente" mode clicks toggle a check mark,
' right clicks open a modal editor, and a dropped file or folder becomes this slot's entry through
' a half-second timer. Every entry access goes through dtIndex(dtIndex_Form_038_Entry - 1), so
' that entry number must be set before the form loads.
Imports System.IO
Public Class Friend_Index_038_Form
    ''' <summary>
    ''' Fixed 1-based slot of this form in dtButton_Index; for 38, Load reads dtButton_Index(37).
    ''' </summary>
    Dim ptButton_Entry As Short = 38
    ''' <summary>
    ''' This slot's button texts (Button_01 to Button_04), used to build the caption; replaced only
    ''' when the edit dialog commits with "N".
    ''' </summary>
    Dim ptButton_Index As Dummy_Button
    ''' <summary>
    ''' Applies stored geometry and texts, then uses the load-time mode command to decide whether
    ''' the form opens full width or narrowed and whether it accepts drops.
    ''' </summary>
    Private Sub Friend_Index_038_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '実行ジョブ専用処理

        Me.ForeColor = dtOption_Color_Form_Font                                     'フォントカラー
        Me.BackColor = dtOption_Color_Form_Color

        ' dtIndex is 0-based while entry numbers are 1-based, hence the - 1 on every access: entry
        ' 38 reads dtIndex(37).
        Me.Top = dtIndex(dtIndex_Form_038_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_038_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_038_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_038_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_038_Proc"                 'プロセス名


        ptButton_Index = dtButton_Index(ptButton_Entry - 1)                 'ボタンのテキスト取得

        ' The caption and icon are drawn before the width decision, so the content is the same
        ' whether the form ends up narrow or full width.
        Call Friend_Image_SetUP()                                           'イメージインデックス処理


        ' Load handles only "C" and "O"; any other command keeps the stored width and leaves Mode
        ' unchanged.
        Select Case dtIndex_Form_038_Mode
            Case "C"
                ' 24 pixels is the narrowed width used throughout this form, and Mode "C" records
                ' that state in dtIndex for other code.
                Me.Width = 24                                            '幅狭処理
                dtIndex(dtIndex_Form_038_Entry - 1).Mode = "C"
            Case "O"
                ' Unused ("N") and hidden ("Z") entries get special handling; every other status
                ' simply opens full width with Mode "O".
                Select Case dtIndex(dtIndex_Form_038_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' Menu mode never accepts drops, not even on an unused slot.
                                Friend_Index_Button.AllowDrop() = False

                                ' Option 49 decides whether unused slots start full width ("0") or
                                ' narrowed ("1"); any other value leaves Mode untouched.
                                Select Case dtOption_Select_49
                                    Case "0"
                                        dtIndex(dtIndex_Form_038_Entry - 1).Mode = "O"
                                    Case "1"
                                        Me.Width = 24                                            '幅狭処理
                                        dtIndex(dtIndex_Form_038_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                Select Case dtIndex(dtIndex_Form_038_Entry - 1).Status
                                    Case "N"
                                        ' In maintenance only an unused slot accepts a drop and a
                                        ' hidden one refuses it; for registered statuses Load
                                        ' leaves AllowDrop as it was.
                                        Friend_Index_Button.AllowDrop() = True
                                    Case Else
                                        Friend_Index_Button.AllowDrop() = False
                                End Select
                                dtIndex(dtIndex_Form_038_Entry - 1).Mode = "O"
                        End Select


                    Case Else
                        dtIndex(dtIndex_Form_038_Entry - 1).Mode = "O"
                End Select

        End Select


    End Sub
    ''' <summary>
    ''' Re-runs the slot for the current dtIndex_Form_038_Mode command and is called by other code
    ''' after it changes that shared value. The geometry is reapplied first, so every command starts
    ''' from the stored bounds.
    ''' </summary>
    Public Sub Friend_Index_038_Control()

        Me.Top = dtIndex(dtIndex_Form_038_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_038_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_038_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_038_Entry - 1).Height

        '再制御処理

        Select Case dtIndex_Form_038_Mode    '制御区分

            Case "O"                    '全表示

                Me.Width = dtIndex(dtIndex_Form_038_Entry - 1).Width
                ' For unused and hidden slots the drop permission is set from the status first;
                ' Menu mode then overrides it, while in Mente the status-based value stands.
                Select Case dtIndex(dtIndex_Form_038_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Status
                            Case "N"
                                ' Menu mode turns this off again below, as Load does.
                                Friend_Index_Button.AllowDrop() = True
                            Case Else
                                Friend_Index_Button.AllowDrop() = False
                        End Select

                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop() = False
                                Select Case dtOption_Select_49
                                    Case "0"
                                        dtIndex(dtIndex_Form_038_Entry - 1).Mode = "O"
                                    Case "1"
                                        Me.Width = 24                                            '幅狭処理
                                        dtIndex(dtIndex_Form_038_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_038_Entry - 1).Mode = "O"
                        End Select

                    Case Else
                        dtIndex(dtIndex_Form_038_Entry - 1).Mode = "O"
                End Select

            ' Highlights the slot in the selection colours without redrawing; a later "R" redraw
            ' replaces them with the status colours.
            Case "S"                                                ''ボタンセット選択処理

                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"                                                ''再表示処理

                ' Redraws after dtIndex or option values change; width and Mode are left as they
                ' are.
                Call Friend_Image_SetUP()                                           'イメージインデックス処理

            Case "C"                                                ''幅狭処理

                Me.Width = 24                                            '幅狭処理
                dtIndex(dtIndex_Form_038_Entry - 1).Mode = "C"
            ' Mode is set to "O" before the synthetic click. In Menu mode the click handler then
            ' launches the target and narrows the form back to "C".
            Case "E"

                dtIndex(dtIndex_Form_038_Entry - 1).Mode = "O"             '実行処理ばっくグランド
                Friend_Index_Button.PerformClick()                         'クリックイベントの発生

            Case "T"

                ' Mode "T" is recorded before closing so other code can see the slot is gone;
                ' after Dispose this instance must not be used again.
                dtIndex(dtIndex_Form_038_Entry - 1).Mode = "T"                  '透過
                Me.Close()
                Me.Dispose()

            ' These commands are accepted and do nothing here beyond the geometry reset above.
            Case "P", "Q"


        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds caption, fonts, colours, icon and alignment from the entry's status. It is called
    ''' at load, on the "R" command and after a check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()


        'インデックステキスト制御

        Dim Button_Font As Font = Friend_Index_Button.Font
        Dim Image_Font As Font = Friend_Index_Image_Button.Font
        Dim Img_Number As Integer
        Dim ColorNo As Integer


        ' Option 25 picks the bold caption size: "0" is 9pt, "1" is 9.5pt and "2" is 10pt; any
        ' other value is reset and treated as 9pt.
        Select Case dtOption_Select_25
            Case "0"
                Friend_Index_Button.Font = New Font(Button_Font.FontFamily, 9, FontStyle.Bold)
            Case "1"
                Friend_Index_Button.Font = New Font(Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case "2"
                Friend_Index_Button.Font = New Font(Button_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(Button_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button keeps its font family but shrinks to 5.25pt.
        Friend_Index_Image_Button.Font = New Font(Image_Font.FontFamily, 5.25)
        ' Every redraw creates new Font objects, so the previous ones are disposed; the reference
        ' check keeps a font that is still assigned from being disposed.
        If Button_Font IsNot Friend_Index_Button.Font Then Button_Font.Dispose()
        If Image_Font IsNot Friend_Index_Image_Button.Font Then Image_Font.Dispose()

        'インデックスチェック（起動状態）+判定処理

        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Status        '状態区分
            ' Registered (A), deleted (D) and held (H) entries build their caption from this
            ' slot's button texts.
            Case "A", "D", "H"                                         '
                ' Index_Type sets the caption lines. "S" gives two lines; "M" adds at most one
                ' more, with Button_04 winning over Button_03 when Fuka_Line is "Y"; "L" and "X"
                ' can add both, Button_04 first. Example: "L" with both flags "Y" gives Button_01,
                ' Button_02, Button_04, Button_03 on four lines.
                Select Case dtIndex(dtIndex_Form_038_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02

                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Fuka_Line
                            Case "N"
                                ' For "M", Comment_Line is read only when Fuka_Line is "N".
                                Select Case dtIndex(dtIndex_Form_038_Entry - 1).Comment_Line
                                    Case "N"

                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03

                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select

                '状態によるボタンカラーセット（選択中はセットしない）

                Select Case dtIndex(dtIndex_Form_038_Entry - 1).Status
                    ' Only active entries use per-entry colour choices; held and deleted entries
                    ' always take the option colours for their state.
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Color_Mode
                            Case "N"                                            'ノーマル指定
                                ' Normal colour mode picks by ID: folder and work entries, then
                                ' control, link and URL entries, with every other ID treated as a
                                ' file.
                                Select Case dtIndex(dtIndex_Form_038_Entry - 1).ID
                                    Case "F", "W"                               'フォルダ・ワーク
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                    Case "C", "L", "U"                          'コントロ＾ル・リンク・URL
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                                    Case Else                                   'ファイル
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select

                            Case "S"                                            'セット
                                ' Colour numbers are 1-based into dtIndex_Color, so Color_B_No 3
                                ' reads dtIndex_Color(2). A zero leaves that colour as it was
                                ' before this redraw.
                                If dtIndex(dtIndex_Form_038_Entry - 1).Color_B_No > 0 Then
                                    ColorNo = dtIndex(dtIndex_Form_038_Entry - 1).Color_B_No
                                    ' FromArgb takes alpha first, then red, green and blue.
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ColorNo - 1).Color_A_No,
                                           dtIndex_Color(ColorNo - 1).Color_R_No,
                                           dtIndex_Color(ColorNo - 1).Color_G_No,
                                           dtIndex_Color(ColorNo - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_038_Entry - 1).Color_F_No > 0 Then
                                    ColorNo = dtIndex(dtIndex_Form_038_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ColorNo - 1).Color_A_No,
                                           dtIndex_Color(ColorNo - 1).Color_R_No,
                                           dtIndex_Color(ColorNo - 1).Color_G_No,
                                           dtIndex_Color(ColorNo - 1).Color_B_No)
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

                'インデックスイメージセット

                Img_Number = dtIndex(dtIndex_Form_038_Entry - 1).Image_Number                         'イメージナンバー

                '状態判定

                Select Case dtIndex(dtIndex_Form_038_Entry - 1).Check
                    ' A maintenance check mark overrides every other icon, using a fixed slot of
                    ' the main form's image list.
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Status
                            ' Deleted entries show a different fixed image-list slot instead of
                            ' their own icon.
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                ' Image_ID chooses the icon table ("A", "F", "I" or "P"); an
                                ' unknown ID clears the icon.
                                Select Case dtIndex(dtIndex_Form_038_Entry - 1).Image_ID              'イメージＩＤ
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(Img_Number - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(Img_Number - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(Img_Number - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(Img_Number - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select

            ' Unused slots take text, colours and an optional icon from the shared dtIndex_Not_Use
            ' template rather than from this slot's button texts.
            Case "N"                                                        '未使用

                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text                         'インデックス名
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color                   'インデックスカラー処理
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font              'フォントカラー+ボタン文字位置処理

                'イメージ


                Select Case dtIndex(dtIndex_Form_038_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        ' Icon mode "S" shows the template icon; anything else leaves the icon
                        ' blank.
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select

                ' Only unused and hidden slots set the alignment; registered entries keep whatever
                ' alignment they already had.
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then                                     'ボタン文字位置処理
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

            ' Hidden slots share the unused template's text and icon but use the delete colours.
            Case "Z"                                                       '隠し

                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text                         'インデックス名
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back               'インデックスカラー処理
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                'イメージ


                Select Case dtIndex(dtIndex_Form_038_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select

                If dtIndex_Not_Use.Index_Text_Mode = "C" Then                                     'ボタン文字位置処理
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

        End Select

        ' Anchor "A" makes the image button gray; every other value, empty included, makes it
        ' black.
        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Anchor
            Case "A"

                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black

        End Select

        ' The image button shows only its background image.
        Friend_Index_Image_Button.Text = ""

    End Sub



    ''' <summary>
    ''' Hovering over any part of the form expands a registered entry to its stored width in Menu
    ''' mode. Unused and hidden entries stay as they are, and maintenance mode never resizes.
    ''' </summary>
    Private Sub Friend_Index_038_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_038_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_038_Entry - 1).Status = "Z" Then

                    Exit Sub

                End If

                Me.Width = dtIndex(dtIndex_Form_038_Entry - 1).Width                            'ｲﾝﾃﾞｯｸｽ拡大
                dtIndex(dtIndex_Form_038_Entry - 1).Mode = "O"

            Case "Mente"
                Exit Sub

        End Select



    End Sub

    ''' <summary>
    ''' The button is disabled while the launch or toggle runs and re-enabled afterwards, so the
    ''' handler finishes before the button responds again.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        '実行ジョブ専用処理

        '単一インデックスのボタンクリックイベント
        Friend_Index_Button.Enabled = False

        ' Any other value of dtIndex_Form_Proc_Mode makes the click do nothing.
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select

        Friend_Index_Button.Enabled = True

    End Sub
    ''' <summary>
    ''' Starts the target of a registered (A) or held (H) entry according to its ID, or shows a
    ''' short warning for deleted and unused entries. In every case the form ends narrowed with Mode
    ''' "C" and the menu form is asked to close its indexes.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        '実行ジョブ専用処理


        Dim myProcess As New ProcessStartInfo
        Dim Path As String

        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_038_Entry - 1).ID
                    Case "F", "W"                                               'Folder
                        ' Option 29 "0" opens folders in the filer program from the program home
                        ' directory; any other value opens them in Explorer.
                        Select Case dtOption_Select_29                          'フォルダー閲覧モード

                            Case "0"
                                ' The folder is not put on the command line. It is stored in
                                ' dtOption_Folder_01 and saved through the registry module before
                                ' the process starts, so this order must stay.
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_038_Entry - 1).Path      'Ver.031
                                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()
                                Path = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                myProcess.FileName = Path
                                ' This fixed argument string is all the filer receives on its
                                ' command line.
                                myProcess.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(myProcess)
                                    ' History is recorded only after Process.Start returns without
                                    ' throwing, so a failed launch records nothing;
                                    ' dtHistory_Add_Path is the input the history update reads.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_038_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update() '履歴管理処理
                                Catch ex As Exception
                                    ' Warnings appear to the right of the still-expanded form:
                                    ' with Left 100 and Width 200 the message starts at x 300.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width                                  'ボタンの位置を指定（右横）
                                    dtShort_Msg_Width = 350                                               '幅を指定
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try


                            Case Else

                                Try
                                    ' Explorer receives the folder path as its only argument.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_038_Entry - 1).Path)
                                    '履歴処理管理
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_038_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update() '履歴管理処理
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width                                  'ボタンの位置を指定（右横）
                                    dtShort_Msg_Width = 350                                               '幅を指定
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                    Case "C"                                                    'コントロールパネル

                        Try
                            ' Control panel entries ignore Path and are not added to history.
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width                                  'ボタンの位置を指定（右横）
                            dtShort_Msg_Width = 350                                               '幅を指定
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "L", "U"                                                     'リンク

                        Try
                            ' Link and URL entries pass Path straight to Process.Start with no
                            ' arguments.
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_038_Entry - 1).Path)
                            '履歴処理管理
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_038_Entry - 1).Path
                            Call Friend_Module_Access_History.Friend_Module_History_Data_Update() '履歴管理処理
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width                                  'ボタンの位置を指定（右横）
                            dtShort_Msg_Width = 350                                               '幅を指定
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    ' Entries with ID "D" open in the program registered in dtParg_Icon when
                    ' Image_ID is "P", and otherwise through Explorer.
                    Case "D"

                        Select Case dtIndex(dtIndex_Form_038_Entry - 1).Image_ID
                            Case "P"                                             'アプリ


                                ' The entry's Image_Number doubles as the 1-based dtParg_Icon row,
                                ' so the icon and the program come from the same row.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_038_Entry - 1).Image_Number                                                                                            'ｲﾒｰｼﾞテーブルエントリー変換
                                myProcess.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path                      'パス+ファイル名指定
                                ' The path is wrapped in double quotes so a path containing
                                ' spaces, such as C:\My Files\a.txt, reaches the program as one
                                ' argument.
                                myProcess.Arguments = """" & dtIndex(dtIndex_Form_038_Entry - 1).Path & """"                                'オプション指定

                                Try
                                    System.Diagnostics.Process.Start(myProcess)
                                    '履歴処理管理
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_038_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update() '履歴管理処理
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width                                  'ボタンの位置を指定（右横）
                                    dtShort_Msg_Width = 350                                               '幅を指定
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_038_Entry - 1).Path)
                                    '履歴処理管理
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_038_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update() '履歴管理処理
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width                                  'ボタンの位置を指定（右横）
                                    dtShort_Msg_Width = 350                                               '幅を指定
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                End Select

            ' Deleted entries are never launched; only a warning is shown.
            Case "D"

                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width                                  'ボタンの位置を指定（右横）
                dtShort_Msg_Width = 300                                               '幅を指定
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width                                  'ボタンの位置を指定（右横）
                dtShort_Msg_Width = 300                                               '幅を指定
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select


        '実行後処理
        Me.Width = 24                                            '幅狭処理
        ' Narrowing and the close request run after every branch, including warnings and IDs that
        ' matched no case.
        dtIndex(dtIndex_Form_038_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()


    End Sub

    ''' <summary>
    ''' A maintenance click toggles the check mark between "C" and a single space, then redraws so
    ''' the check icon appears or gives way to the normal icon again.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()


        'クリックイベントチェック制御

        If dtIndex(dtIndex_Form_038_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_038_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_038_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()                                           'イメージインデックス処理

    End Sub

    ''' <summary>
    ''' Clicking the icon part switches a menu slot between its stored width with Mode "O" and the
    ''' 24-pixel strip with Mode "C". Status is not checked here, so unused slots switch too;
    ''' maintenance mode does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        'イメージボタンクリック

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_038_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_038_Entry - 1).Width                    'ｲﾝﾃﾞｯｸｽ拡大
                    dtIndex(dtIndex_Form_038_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_038_Entry - 1).Mode = "C"
                End If

            Case "Mente"

        End Select

    End Sub

    ''' <summary>
    ''' Only right-button presses act here; left clicks go through the Click handler.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        '右マウスクリック
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    ' In Menu mode unused and hidden entries have no properties to show.
                    Select Case dtIndex(dtIndex_Form_038_Entry - 1).Status
                        Case "N", "Z"
                            Exit Sub
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Opens the modal index editor for a registered slot. Position and width go out through
    ''' dtUpdate_Form_Call_*, the entry and its button texts through dtIndex_Update and
    ''' dtButton_Edit, and the result comes back in dtUpdate_Form_Return.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()


        'ライトクリック

        If dtIndex(dtIndex_Form_038_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_038_Entry - 1).Status = "Z" Then
            ' Unused or hidden slots cannot be edited; the refusal appears at the form's right
            ' edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If

        '定義ウインドウ表示

        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width

        dtIndex_Update = dtIndex(dtIndex_Form_038_Entry - 1)
        dtButton_Edit = ptButton_Index                                                                    'ボタン用
        ' ShowDialog blocks until the editor closes, so the return flag is read only after editing
        ' ends. Dispose releases the default instance, so the next call gets a fresh form.
        Friend_Mente_Index_Update_Form.ShowDialog()
        Friend_Mente_Index_Update_Form.Dispose()

        ' Only "N" commits: the edited entry and texts are written back and the maintenance form
        ' is asked to rebuild its indexes. Any other return leaves them unchanged.
        If dtUpdate_Form_Return = "N" Then                                                              '実行
            dtIndex(dtIndex_Form_038_Entry - 1) = dtIndex_Update
            ptButton_Index = dtButton_Edit                                                            'ボタン用
            '再設定
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        End If

    End Sub

    ''' <summary>
    ''' Publishes this entry through dtIndex_Property and shows the property form modelessly, so the
    ''' menu keeps running.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()


        'プロパティ表示

        dtIndex_Property = dtIndex(dtIndex_Form_038_Entry - 1)                                                                    'アクティブビットの転送

        Friend_Property_Messge_Form.Show()

    End Sub

    ''' <summary>
    ''' Accepts only file-drop data; for any other data Effect stays as supplied, so the drop is
    ''' refused.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter

        'ドラックイベントエンター

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    ''' <summary>
    ''' Records at most two existing paths from a drop and leaves entry creation to
    ''' Friend_Drop_Timer_038. The timer is stopped first, so a tick left from an earlier drop
    ''' cannot run while dtDrop_Path is being refilled.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop


        'ドラックドロップイベント制御
        Friend_Drop_Timer_038.Stop()                                              'タイマー割り込み監視停止
        Friend_Drop_Timer_038.Enabled = False                                     'タイマー稼働
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Directories are stored with mode "P" and files with "F"; a path that is neither is
            ' skipped without being counted.
            For Each Path As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
                If System.IO.Directory.Exists(Path) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = Path
                ElseIf System.IO.File.Exists(Path) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = Path
                End If
                ' When a second valid path is found the status becomes "O" and scanning stops, so
                ' dropping five files fills only dtDrop_Path(0) and dtDrop_Path(1).
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' The 500 ms one-shot delay moves entry creation out of the drop event into the tick
        ' handler.
        Friend_Drop_Timer_038.Interval = 500                                             '約0.5秒
        Friend_Drop_Timer_038.Enabled = True                                              'タイマー機能スタート

    End Sub

    ''' <summary>
    ''' Runs once per drop: it stops itself, then turns the first collected path into this slot's
    ''' new index.
    ''' </summary>
    Private Sub Friend_Drop_Timer_038_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_038.Tick

        'ドラックドロップタイマーによる動作解除+制御

        Friend_Drop_Timer_038.Stop()                                              'タイマー割り込み停止
        Friend_Drop_Timer_038.Enabled = False                                     'タイマー割り込み監視停止

        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first dropped path becomes the new entry even
            ' when two were collected.
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Param.Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' The two Friend_Module_Drop routines work on the shared dtIndex_Param, so the
                ' path is loaded into it first and the result is copied back afterwards.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Friend_Module_Drop.Friend_Module_New_Index_Make()
                Friend_Module_Drop.Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The new entry replaces this slot wholesale; Anchor stays "A" if it was "A" and is
            ' otherwise reset to "N".
            Select Case dtIndex(dtIndex_Form_038_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_038_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_038_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_038_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_038_Entry - 1).Anchor = "N"
            End Select

            '再設定
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            'エントリーがない

            dtShort_Msg_Top = Me.Top
            ' When nothing was collected the warning appears 36 pixels right of the form's left
            ' edge, not beside the form.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350                                               '幅を指定
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If

    End Sub

End Class
