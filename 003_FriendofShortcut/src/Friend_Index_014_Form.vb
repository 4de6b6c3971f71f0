' Drives a single index tab whose state lives in the shared dtIndex array at slot
' dtIndex_Form_014_Entry - 1 and whose caption lines come from dtButton_Index(13). Load and
' Friend_Index_014_Control size the form from that record and then leave it open at the stored
' width (Mode "O") or shrink it to a 24-pixel strip (Mode "C"); Friend_Image_SetUP paints text,
' colors and icon from the record and the option settings. In Menu mode a click starts the stored
' path with Process.Start, then collapses the form and calls Friend_Menu_Form's close request. In
' Mente mode a click toggles the check mark, a right-click opens the modal update form, and a file
' or folder dropped on a status N entry becomes a new index record after a half-second timer.
' Warnings go through the shared dtShort_Msg fields and
' Friend_Short_Msg_Form.Friend_Short_Msg_Control.
Imports System.Diagnostics
Imports System.IO

Public Class Friend_Index_014_Form

    '   Friend_Index_014_Form の初期処理
    Private ptButton_Entry As Short = 14                                        '   自インデックスのエントリ番号定数

    ''' <summary>
    ''' Caption record for this index, read by Friend_Image_SetUP (Button_01 to Button_04) and
    ''' replaced by dtButton_Edit when the update form returns "N".
    ''' </summary>
    Private ptButton_Index As Dummy_Button                                      '   自インデックスのフォームコンポーネント


    ''' <summary>
    ''' Applies form colors and the stored geometry, then picks the start state from the shared
    ''' dtIndex_Form_014_Mode: "C" collapses to 24 pixels, "O" decides from Status and proc mode,
    ''' and any other value keeps the stored width without touching the record's Mode.
    ''' </summary>
    Private Sub Friend_Index_014_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font                                 '   ForeColor、BackColorの設定
        Me.BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(dtIndex_Form_014_Entry - 1).Top                        '   その他の設定
        Me.Left = dtIndex(dtIndex_Form_014_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_014_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_014_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_014_Proc"
        ' Must run before Friend_Image_SetUP, which builds the button text from ptButton_Index;
        ' entry 14 minus 1 gives slot 13.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)                     '   自インデックス情報の設定
        Friend_Image_SetUP()
        Select Case dtIndex_Form_014_Mode
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_014_Entry - 1).Mode = "C"
            Case "O"
                Select Case dtIndex(dtIndex_Form_014_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode an N or Z entry never accepts drops;
                                ' dtOption_Select_49 = 0 opens it and 1 collapses it to 24 pixels,
                                ' while any other value leaves Mode as stored.
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_014_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_014_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode an N entry accepts drops and a Z entry does not;
                                ' both open at the stored width.
                                If dtIndex(dtIndex_Form_014_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_014_Entry - 1).Mode = "O"
                            Case Else
                                Exit Select
                        End Select
                    Case Else
                        ' Every status other than N and Z (for example A, H or D) opens at the
                        ' stored width whatever the proc mode is.
                        dtIndex(dtIndex_Form_014_Entry - 1).Mode = "O"
                End Select
            Case Else
                Exit Select
        End Select
    End Sub

    '	各種制御
    Public Sub Friend_Index_014_Control()

        ' Public command entry: the geometry is reset from the record first, so each branch below
        ' starts from the stored size. The command letter in dtIndex_Form_014_Mode picks O
        ' (re-decide open or collapsed), S (selection colors), R (repaint), C (collapse), E (open
        ' and click), T (close); P and Q get only the geometry reset.
        Me.Top = dtIndex(dtIndex_Form_014_Entry - 1).Top                        '   インデックス位置情報、インデックス幅情報、インデックス高さ情報の設定
        Me.Left = dtIndex(dtIndex_Form_014_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_014_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_014_Entry - 1).Height
        Select Case dtIndex_Form_014_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_014_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_014_Entry - 1).Status
                    ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                    Case "N", "Z"
                        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Status
                            Case "N"
                                Friend_Index_Button.AllowDrop = True
                            Case Else
                                Friend_Index_Button.AllowDrop = False
                        End Select
                        ' Menu mode forces AllowDrop back to False after the status check; unlike
                        ' Load, a proc mode other than Menu or Mente keeps the status-based
                        ' AllowDrop value.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu", "Mente"
                                If dtIndex_Form_Proc_Mode = "Menu" Then
                                    Friend_Index_Button.AllowDrop = False
                                    Select Case dtOption_Select_49
                                        Case 0
                                            dtIndex(dtIndex_Form_014_Entry - 1).Mode = "O"
                                        Case 1
                                            Me.Width = 24
                                            dtIndex(dtIndex_Form_014_Entry - 1).Mode = "C"
                                    End Select
                                Else
                                    dtIndex(dtIndex_Form_014_Entry - 1).Mode = "O"
                                End If
                            Case Else
                                Exit Select
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_014_Entry - 1).Mode = "O"
                End Select
            ' Selection colors stay until something repaints; an R command re-runs
            ' Friend_Image_SetUP, which sets colors again for statuses A, D, H, N and Z.
            Case "S"                                                            '   スクリーンインデックスの制御
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_014_Entry - 1).Mode = "C"
            ' Opens the record and raises the same Click handler a user click would, so the result
            ' follows dtIndex_Form_Proc_Mode: a launch in Menu mode, a check toggle in Mente mode.
            Case "E"
                dtIndex(dtIndex_Form_014_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"                                                            '   Friend_Index_014_Formの終了要求
                ' The record keeps Mode "T" after the form is closed and disposed, so no member of
                ' this form may be used after this branch.
                dtIndex(dtIndex_Form_014_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            ' P and Q are accepted but change nothing beyond the geometry reset at the top.
            Case "P", "Q"
            Case Else
                Exit Select
        End Select
    End Sub

    '   制御・保守
    '   Image・表示内容の設定
    Private Sub Friend_Image_SetUP()
        ' imBack_Color is reused: first as a one-based dtIndex_Color entry for a custom back
        ' color, later as the one-based Image_Number into the icon tables.
        Dim imBack_Color As Integer                                             '   データ・バックカラー参照エントリ（制御上で使用）
        Dim imFore_Color As Integer                                             '   データ・文字カラー参照エントリ（制御上で使用）
        Dim buIndex_Text_Font As Font                                           '   インデックス・テキストの初期化
        Dim buImage_Text_Font As Font
        ' The current fonts are kept so their family carries over to the new fonts and so each is
        ' disposed only once the button no longer references that object.
        buIndex_Text_Font = Me.Friend_Index_Button.Font                         '   ファンクションの設定
        buImage_Text_Font = Me.Friend_Index_Image_Button.Font
        ' dtOption_Select_25 picks 9, 9.5 or 10 point bold; any other value is written back as 0
        ' to the shared option, so later readers also see 0.
        Select Case dtOption_Select_25                                          '   インデックス・ボタン・フォントの設定
            Case 0
                Me.Friend_Index_Button.Font = New Font(buIndex_Text_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New Font(buIndex_Text_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New Font(buIndex_Text_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(buIndex_Text_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The icon button always gets 5.25 point regular in its existing family, whatever the
        ' option says.
        Me.Friend_Index_Image_Button.Font = New Font(buImage_Text_Font.FontFamily, 5.25)
        If buIndex_Text_Font IsNot Me.Friend_Index_Button.Font Then buIndex_Text_Font.Dispose()
        If buImage_Text_Font IsNot Me.Friend_Index_Image_Button.Font Then buImage_Text_Font.Dispose()
        ' Status chooses the content: A, D and H build captions from ptButton_Index and status
        ' colors; N and Z use the shared dtIndex_Not_Use template; any other status leaves text,
        ' colors and icon as they were, and only the anchor color below applies.
        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(dtIndex_Form_014_Entry - 1).Index_Type
                    Case "S"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    Case "M"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_014_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select
                ' For status A, Color_Mode N colors by ID (F and W folder colors, C, L and U
                ' shortcut-button colors, any other ID file colors). Color_Mode S reads one-based
                ' dtIndex_Color entries; a number of 0 or less keeps the current color. Example:
                ' Color_B_No 3 reads dtIndex_Color(2) as alpha, red, green, blue. Any other
                ' Color_Mode leaves both colors unchanged.
                Select Case dtIndex(dtIndex_Form_014_Entry - 1).Status              '   インデックス・バックカラー及びインデックス・文字カラーの設定
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_014_Entry - 1).ID
                                    Case "F", "W"
                                        Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "C", "L", "U"
                                        Me.Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Me.Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                If dtIndex(dtIndex_Form_014_Entry - 1).Color_B_No > 0 Then
                                    imBack_Color = dtIndex(dtIndex_Form_014_Entry - 1).Color_B_No
                                    Me.Friend_Index_Button.BackColor = System.Drawing.Color.FromArgb(dtIndex_Color(imBack_Color - 1).Color_A_No, dtIndex_Color(imBack_Color - 1).Color_R_No, dtIndex_Color(imBack_Color - 1).Color_G_No, dtIndex_Color(imBack_Color - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_014_Entry - 1).Color_F_No > 0 Then
                                    imFore_Color = dtIndex(dtIndex_Form_014_Entry - 1).Color_F_No
                                    Me.Friend_Index_Button.ForeColor = System.Drawing.Color.FromArgb(dtIndex_Color(imFore_Color - 1).Color_A_No, dtIndex_Color(imFore_Color - 1).Color_R_No, dtIndex_Color(imFore_Color - 1).Color_G_No, dtIndex_Color(imFore_Color - 1).Color_B_No)
                                End If
                        End Select
                    Case "H"
                        Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "D"
                        Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                    Case Else
                        Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                End Select
                ' Image_Number is one-based into whichever table Image_ID names. A check mark
                ' (Check "C") takes priority and shows image 9 of the main form's ImageList;
                ' otherwise status D shows image 7 before Image_ID is looked at.
                imBack_Color = dtIndex(dtIndex_Form_014_Entry - 1).Image_Number                      '   イメージの設定
                Select Case dtIndex(dtIndex_Form_014_Entry - 1).Check
                    Case "C"                                                    '   チェック
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Status
                            Case "D"
                                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_014_Entry - 1).Image_ID
                                    Case "A"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(imBack_Color - 1).Image
                                    Case "F"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(imBack_Color - 1).Image
                                    Case "I"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtImage(imBack_Color - 1).Image
                                    Case "P"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(imBack_Color - 1).Image
                                    Case Else
                                        ' An unknown Image_ID clears the icon instead of keeping
                                        ' the old one.
                                        Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' N entries ignore ptButton_Index and take text, colors, optional icon
            ' (Index_Icon_Mode "S") and alignment from dtIndex_Not_Use; the check mark still wins
            ' over the icon. TextAlign is set only here and under Z, so an A, D or H repaint keeps
            ' whatever alignment the button had before.
            Case "N"                                                            '   未使用時
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text        '   インデックスの設定
                Me.Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Me.Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_014_Entry - 1).Check               '   イメージの設定
                    Case "C"                                                    '   チェック
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode            '   インデックス固有のイメージ（Icon）設定
                            Case "S"
                                Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
            ' Z follows the same template as N except that it uses the delete colors.
            Case "Z"                                                            '   削除時
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_014_Entry - 1).Check               '   イメージの設定
                    Case "C"                                                    '   チェック
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode            '   インデックス固有のイメージ（Icon）設定
                            Case "S"
                                Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
            Case Else
                Exit Select
        End Select
        ' Runs for every status, including those the branch above skipped: anchor "A" paints the
        ' icon button gray, any other value black.
        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Anchor                  '   Indexアンカーの設定
            Case "A"
                Me.Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Me.Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' Cleared on each repaint so only the background image shows on the icon button.
        Me.Friend_Index_Image_Button.Text = ""                                  '   Indexアンカーらしく
    End Sub

    '	制御上のイベント関連
    '   マウスエンターでのExplorerモード時のメニュー表示からシンクロ
    Private Sub Friend_Index_014_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Image_Button.MouseEnter, Friend_Index_Button.MouseEnter
        ' In Menu mode, hovering over the form or either button reopens a used entry to its stored
        ' width and marks it "O"; N and Z entries stay as they are, and Mente mode does nothing.
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_014_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_014_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_014_Entry - 1).Width
                    dtIndex(dtIndex_Form_014_Entry - 1).Mode = "O"
                End If
            Case "Mente"
            Case Else
                Exit Select
        End Select
    End Sub
    '	左クリック・クリックインベント
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the Menu or Mente handler runs and is enabled again when
        ' it returns; an unknown proc mode just disables and enables it.
        Me.Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"                                                         '   メニューモード時
                Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"                                                        '   メンテナンスモード時
                Friend_Index_Button_Click_Proc_Mente()
            Case Else
                Exit Select
        End Select
        Me.Friend_Index_Button.Enabled = True
    End Sub
    '   Frien_Click_ProcのMENUモード時処理
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' Launches by Status and then ID, and adds the path to access history only after
        ' Process.Start returns without an exception; any exception shows a 350-pixel warning with
        ' its left edge at Me.Left + Me.Width. After every branch, including warnings and unknown
        ' values, the form collapses to 24 pixels and Friend_Menu_Form's close request is called.
        Dim buProcessStartInfo As New ProcessStartInfo
        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Status                 '   PATHステータスの設定
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_014_Entry - 1).ID                         '   本体パスによるプロセスの呼び分け
                    Case "F", "W"                                                       '   フォルダーパス
                        ' dtOption_Select_29 = 0 opens folders with Friend_of_Filer.exe from
                        ' dcProgram_Home_Dir. Its arguments are only "1 REG" and carry no path, so
                        ' the path is stored in dtOption_Folder_01 and saved before the start. Any
                        ' other value opens the folder in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_014_Entry - 1).Path
                                Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()     '   レジストリへの初期及び終了設定ファイルのフォルダーパスを格納する
                                buProcessStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                buProcessStartInfo.Arguments = "1" & " " & "REG"
                                Try
                                    Process.Start(buProcessStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_014_Entry - 1).Path
                                    Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception                           '   PATHへのアクセス権が無い場合の処理
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_014_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_014_Entry - 1).Path
                                    Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception                           '   PATHへのアクセス権が無い場合の処理
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' The control panel launch adds no history entry, unlike the path launches.
                    Case "C"                                                            '   コントロールパネル
                        Try
                            Process.Start("control.exe")
                        Catch ex As Exception                                   '   PATHへのアクセス権が無い場合の処理
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' L and U pass the stored path straight to Process.Start, so the shell opens
                    ' it with whatever handles that path.
                    Case "L", "U"                                                       '   Shortcut各種リンク作成ファイルパス
                        Try
                            Process.Start(dtIndex(dtIndex_Form_014_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_014_Entry - 1).Path
                            Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch ex As Exception                               '   PATHへのアクセス権が無い場合の処理
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' ID "D" is a file. Image_ID "P" means the one-based Image_Number picks a
                    ' dtParg_Icon entry whose Path is the program to run, with the file path in
                    ' double quotes as its only argument; the shared dtParg_Icon_Entry is
                    ' overwritten on the way. Any other Image_ID hands the file to Explorer.
                    Case "D"                                                            '   ファイル
                        Select Case dtIndex(dtIndex_Form_014_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_014_Entry - 1).Image_Number
                                buProcessStartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                buProcessStartInfo.Arguments = """" & dtIndex(dtIndex_Form_014_Entry - 1).Path & """"
                                Try
                                    Process.Start(buProcessStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_014_Entry - 1).Path
                                    Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception                       '   PATHへのアクセス権が無い場合の処理
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_014_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_014_Entry - 1).Path
                                    Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception                       '   PATHへのアクセス権が無い場合の処理
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case Else
                        Exit Select
                End Select
            ' Status D, N and Z only show a 300-pixel warning and launch nothing; the collapse and
            ' close request below still run.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case Else
                Exit Select
        End Select
        Me.Width = 24                                                           '   画像モードに移行する
        dtIndex(dtIndex_Form_014_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()                                   '   終了処理にての終了要求
    End Sub
    '   Frien_Click_ProcのMENTEモード時処理
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        ' Any Check value other than "C" becomes "C", and "C" becomes a single space; the repaint
        ' makes the check image or the normal icon appear at once.
        If dtIndex(dtIndex_Form_014_Entry - 1).Check = "C" Then                 '   チェック・マーク状態はON・OFFする
            dtIndex(dtIndex_Form_014_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_014_Entry - 1).Check = "C"
        End If
        Friend_Image_SetUP()
    End Sub
    '   Friend_Image_Button のマウスクリック処理
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' In Menu mode the record's Mode decides the toggle: "C" opens to the stored width,
        ' anything else collapses to 24 pixels. Unlike MouseEnter this also works for N and Z
        ' entries; Mente mode ignores the click.
        Select Case dtIndex_Form_Proc_Mode                                      '   クリック時の動作設定
            Case "Menu"                                                         '   メニューモード時
                If dtIndex(dtIndex_Form_014_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_014_Entry - 1).Width
                    dtIndex(dtIndex_Form_014_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_014_Entry - 1).Mode = "C"
                End If
            Case "Mente"                                                        '   メンテナンスモード時
        End Select
    End Sub
    '	右クリック・マウスダウンイベント
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only right presses act. In Menu mode N and Z entries are ignored and others open the
        ' property window; in Mente mode every status goes to the update handler, which rejects N
        ' and Z itself.
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"                                                     '   メニューモード時
                    Select Case dtIndex(dtIndex_Form_014_Entry - 1).Status      '   PATHステータスの設定(STATUSがN，Ｚ時にはカーソル・マウスダウンのプロセスは無視する)
                        Case "N", "Z"
                        Case Else
                            Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"                                                    '   メンテナンスモード時
                    Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub
    '   Friend_Index_Button_MouseDownのMENTEモード時処理
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        ' For a used entry, the record, the caption record and this form's position are passed to
        ' Friend_Mente_Index_Update_Form through shared variables. The edited copies are taken
        ' back only when dtUpdate_Form_Return is "N", and then Folder_Mente_Form's close request
        ' is called.
        If dtIndex(dtIndex_Form_014_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_014_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_014_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' once the result has been read from the shared variables.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_014_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub
    '   Friend_Index_Button_MouseDownのMENUモード時処理
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' The record is published in dtIndex_Property before the property form is shown; Show is
        ' modeless, so this handler returns at once.
        dtIndex_Property = dtIndex(dtIndex_Form_014_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub

    '   ドラッグ・ドロップイベント
    Private Sub Friend_Index_Button_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' Only file-drop data (files or folders) is offered the Copy effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then                     '   ファイルあるいはフォルダがドラッグされた場合
            e.Effect = DragDropEffects.Copy                                     '   コピーを許可する
        End If
    End Sub

    Private Sub Friend_Index_Button_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' Stops any pending timer so a second drop restarts the half-second wait, and resets the
        ' shared count and status before the scan.
        Friend_Drop_Timer_014.Stop()
        Friend_Drop_Timer_014.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then                     '   ドロップされたものがファイルかフォルダか確かめる
            Dim fileName() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' Existing folders go into dtDrop_Path with Mode "P" and existing files with Mode "F",
            ' starting at slot 0; paths that exist as neither are skipped without counting. The
            ' loop stops at the second counted path with dtDrop_Index_Status "O". Example: a
            ' missing path, a folder, then a file gives slots P and F, count 2, and the file is
            ' never read.
            For Each scCheck_Path As String In fileName
                If Directory.Exists(scCheck_Path) Then                          '   フォルダの場合，AddしてからINDEXを作る
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = scCheck_Path
                    ''  ファイルの場合，AddしてからINDEXを作る
                Else
                    If File.Exists(scCheck_Path) Then
                        dtDrop_Index_Use_Entry += 1
                        dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                        dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = scCheck_Path
                    End If
                End If
                If dtDrop_Index_Use_Entry > 1 Then                              '   複数エントイの場合，
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            ' Copy is reported after the scan even when nothing usable was counted; the timer
            ' still starts, and the tick then shows the warning.
            e.Effect = DragDropEffects.Copy
        End If
        ' 1000 * 0.5 is 500 milliseconds; the Double result is converted to the Integer Interval.
        Friend_Drop_Timer_014.Interval = 1000 * 0.5
        Friend_Drop_Timer_014.Enabled = True
    End Sub

    ''' <summary>
    ''' One shot per drop: the timer is stopped first. With at least one counted path the count is
    ''' forced to 1, so only dtDrop_Path(0) becomes an index even when two were collected. The new
    ''' record replaces this entry with the anchor kept as "A" or reset to "N", and then
    ''' Folder_Mente_Form's close request is called. With none, a warning appears 36 pixels right of
    ''' the form's left edge.
    ''' </summary>
    Private Sub Friend_Drop_Timer_014_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_014.Tick
        '   Friend_Index_Button_DragDropのタイマー処理
        Friend_Drop_Timer_014.Stop()
        Friend_Drop_Timer_014.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then                                      '   登録するエントリが存在する場合
            dtDrop_Index_Use_Entry = 1
            Friend_Module_Master_Index_Height_Size_Make()                       '   高さ，幅の設定
            Dim stEnd_Entry As Short = dtDrop_Index_Use_Entry                   '   追加Index作成上のパラメータの初期化
            dtDrop_Index_Entry = 1
            ' With the end fixed at 1, the body runs once for slot 0: the path is copied into
            ' dtIndex_Drop(0), sent through the shared dtIndex_Param to the two make routines, and
            ' copied back from dtIndex_Param.
            Do Until dtDrop_Index_Entry > stEnd_Entry                           '   登録エントリのData・INDEXへの転写
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Friend_Module_New_Index_Make()                                  '   INDEXの制御設定
                Friend_Module_New_Index_Button_Make()                           '   ボタンに使われるインデックス・フォントの設定をする
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
                dtDrop_Index_Entry += 1
            Loop
            ' Both branches replace the whole record with dtIndex_Drop(0) and then set only
            ' Anchor, so this entry's earlier anchor survives as "A" or "N" while every other
            ' field comes from the drop.
            Select Case dtIndex(dtIndex_Form_014_Entry - 1).Anchor              ''  ANCHORフラグの設定
                Case "A"                                                        '   ONの時にはDROPエントリにANCHORフラグを設定する
                    dtIndex(dtIndex_Form_014_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_014_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_014_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_014_Entry - 1).Anchor = "N"
            End Select
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()                      '   終了処理にての終了要求
        Else                                                                    '   フォルダー・ファイル以外のドラッグ・ドロップであった場合のメッセージ表示
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
