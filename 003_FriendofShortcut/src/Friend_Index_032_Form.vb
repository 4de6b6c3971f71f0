' Draws and drives one collapsible index tab, entry 32, as a narrow form with two buttons: a text
' button and a small image button beside it. Its size, position, status and open or closed state
' come from the shared dtIndex table at position dtIndex_Form_032_Entry - 1, and its captions come
' from the shared dtButton_Index table. Load sets the first look. After that, other code sets
' dtIndex_Form_032_Mode and calls Friend_Index_032_Control to open, close, select, refresh, enter
' or cancel the tab. Each state change is written back to the entry's Mode field as "O", "C" or
' "T". Clicks, right-clicks and file drops branch on dtIndex_Form_Proc_Mode: "Menu" launches the
' stored path, and "Mente" edits the entry or registers a dropped path.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports Microsoft.VisualBasic

Public Class Friend_Index_032_Form
    ''' <summary>
    ''' Fixed 1-based slot of this tab in dtButton_Index, so Load reads dtButton_Index(31).
    ''' </summary>
    Dim ptButton_Entry As Short = 32 'インデックスエントリー
    ''' <summary>
    ''' Caption source whose Button_01 to Button_04 lines Friend_Image_SetUP joins into the button
    ''' text. It is replaced with the edited captions when the maintenance dialog returns "N".
    ''' </summary>
    Dim ptButton_Index As Dummy_Button

    ''' <summary>
    ''' Applies the stored bounds first. It then looks up the caption record, which must come before
    ''' Friend_Image_SetUP because that routine reads Button_01 to Button_04. Last, it picks an open
    ''' or closed state from the load mode, the entry status and the proc mode. For example, with
    ''' dtIndex_Form_032_Entry = 32 every read and write goes to dtIndex(31).
    ''' </summary>
    Private Sub Friend_Index_032_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        '*Displayプロパティーの更新
        Me.Top = dtIndex(dtIndex_Form_032_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_032_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_032_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_032_Entry - 1).Height

        '*ボタン、イメージのテキスト作成
        Me.Text = "Friend of Shortcut_Index_032_Proc"

        '*ダミーボタン参照
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        '*イメージの設定
        Call Friend_Image_SetUP()

        '*モードチェック
        If dtIndex_Form_032_Mode <> "O" Then GoTo Mode_Proc_01

        '*空エントリー以外の処理
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Status
            ' Only the empty statuses "N" and "Z" go on to the proc-mode checks. Every other
            ' status jumps to Blanc_Index and is always left open, whatever the proc mode.
            Case "N", "Z"
            Case Else
                GoTo Blanc_Index
        End Select

        '*フォームモードチェック
        Select Case dtIndex_Form_Proc_Mode
            ' A proc mode other than "Menu" or "Mente" leaves Load without touching Mode or
            ' AllowDrop.
            Case "Menu"
                GoTo Index_Menu_Mode
            Case "Mente"
                GoTo Mente_Index
            Case Else
                Exit Sub
        End Select


Index_Menu_Mode:
        '*カーソルモード設定
        Friend_Index_Button.AllowDrop = False

        ' In the menu, option 49 decides how an empty entry starts. 0 keeps the stored width and
        ' marks it "O", and 1 shrinks it to the 24-pixel strip and marks it "C". Any other value
        ' leaves the width and Mode as they were.
        Select Case dtOption_Select_49
            Case 0
                '*オープン
                dtIndex(dtIndex_Form_032_Entry - 1).Mode = "O"
            Case 1
                '*クローズ
                Me.Width = 24
                dtIndex(dtIndex_Form_032_Entry - 1).Mode = "C"
        End Select
        Exit Sub

' In maintenance, only status "N" accepts drops, so a "Z" entry cannot be filled by dragging a
' file onto it.
Mente_Index:
        '*ドロップのサポート
        If dtIndex(dtIndex_Form_032_Entry - 1).Status = "N" Then
            Friend_Index_Button.AllowDrop = True
        Else
            Friend_Index_Button.AllowDrop = False
        End If

        '*カーソルモード設定
        dtIndex(dtIndex_Form_032_Entry - 1).Mode = "O"

        Exit Sub

Blanc_Index:
        '*カーソルモード設定
        dtIndex(dtIndex_Form_032_Entry - 1).Mode = "O"

        Exit Sub

' Reached only when the load mode is not "O". Only "C" changes anything here, by collapsing the
' strip. Any other mode keeps the stored width and Mode.
Mode_Proc_01:
        Select Case dtIndex_Form_032_Mode
            Case "C"
                '*クローズ
                Me.Width = 24
                dtIndex(dtIndex_Form_032_Entry - 1).Mode = "C"
            Case "O"
                '*オープン
        End Select

    End Sub

    ''' <summary>
    ''' Public dispatcher: the caller sets dtIndex_Form_032_Mode and then calls this. The stored
    ''' bounds are reapplied before the mode is read, so even the ignored modes "P" and "Q" reset
    ''' position and size.
    ''' </summary>
    Public Sub Friend_Index_032_Control()
        '*Displayプロパティーの更新
        Me.Top = dtIndex(dtIndex_Form_032_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_032_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_032_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_032_Entry - 1).Height

        '*モードチェック
        Select Case dtIndex_Form_032_Mode
            Case "O"
                GoTo Form_Open_Mode
            Case "S"
                GoTo Form_Select_Mode
            Case "R"
                GoTo Form_Reflesh_Mode
            Case "C"
                GoTo Form_Close_Mode
            Case "E"
                GoTo Form_Enter_Mode
            Case "T"
                GoTo Form_Cancel_Mode
            Case "P", "Q"
                Exit Sub
            Case Else
                Exit Sub
        End Select

' The full width is restored first. Registered entries then go to Form_Blanc_Index and stay open,
' while the empty statuses "N" and "Z" recheck drop support and may be collapsed again by option
' 49.
Form_Open_Mode:
        '*拡張
        Me.Width = dtIndex(dtIndex_Form_032_Entry - 1).Width

        '*空エントリー以外の処理
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Status
            Case "N", "Z"
            Case Else
                GoTo Form_Blanc_Index
        End Select

        '*ドロップのサポート
        If dtIndex(dtIndex_Form_032_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
            ' Drops are accepted only for an "N" entry while in maintenance. Each other case
            ' clears AllowDrop, so a tab reopened in the menu cannot keep a drop target left over
            ' from maintenance.
            Friend_Index_Button.AllowDrop = True
        Else
            Friend_Index_Button.AllowDrop = False
        End If

        '*フォームモードチェック
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                GoTo Menu_Open_Procc
            Case "Mente"
                GoTo Mente_Open_Procc
            Case Else
                Exit Sub
        End Select

' Same option 49 rule as in Load: 0 stays open and 1 collapses to 24 pixels.
Menu_Open_Procc:
        '*クローズ
        Select Case dtOption_Select_49
            Case 0
                '*オープン
                dtIndex(dtIndex_Form_032_Entry - 1).Mode = "O"
            Case 1
                '*クローズ
                Me.Width = 24
                dtIndex(dtIndex_Form_032_Entry - 1).Mode = "C"
        End Select
        Exit Sub

Mente_Open_Procc:
        '*オープン
        dtIndex(dtIndex_Form_032_Entry - 1).Mode = "O"
        Exit Sub

Form_Blanc_Index:
        '*オープン
        dtIndex(dtIndex_Form_032_Entry - 1).Mode = "O"
        Exit Sub

' Only the highlight colours change here. A later "R" call reruns Friend_Image_SetUP, which sets
' the colours again for statuses A, D, H, N and Z.
Form_Select_Mode:
        '*セレクト
        Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
        Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
        Exit Sub

Form_Reflesh_Mode:
        '*更新
        Call Friend_Image_SetUP()
        Exit Sub

Form_Close_Mode:
        '*クローズ
        Me.Width = 24
        dtIndex(dtIndex_Form_032_Entry - 1).Mode = "C"
        Exit Sub

' Marks the tab open and then raises the button's Click handler. In "Menu" mode that handler
' launches the entry and ends by collapsing it to "C", so the "O" set here does not last.
Form_Enter_Mode:
        '*オープン
        dtIndex(dtIndex_Form_032_Entry - 1).Mode = "O"
        Friend_Index_Button.PerformClick()
        Exit Sub

' Mode "T" is recorded before the form is closed and disposed, so the table still shows the cancel
' after this form is gone.
Form_Cancel_Mode:
        '*キャンセル
        dtIndex(dtIndex_Form_032_Entry - 1).Mode = "T"
        Me.Close()
        Me.Dispose()

End Sub

    ''' <summary>
    ''' Rebuilds everything visible from the current entry: font, caption lines, colours, indicator
    ''' image, text alignment and anchor colour. It runs at load, on an "R" request and after a
    ''' check mark is toggled in maintenance.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptFont As Font = Friend_Index_Button.Font
        Dim ptImage_Font As Font = Friend_Index_Image_Button.Font
        Dim ptColor As Integer
        '*フォント設定
        Select Case dtOption_Select_25
            ' Option 25 picks the bold size: 0 gives 9, 1 gives 9.5 and 2 gives 10. Any other
            ' value is reset in the shared option to 0 and drawn at 9.
            Case 0
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9, FontStyle.Bold)
        End Select

        '*フォント設定
        Friend_Index_Image_Button.Font = New Font(ptImage_Font.FontFamily, 5.25)
        ' Each assignment above creates a new Font, so the previous one is disposed, but only once
        ' it is no longer the one the button holds.
        If ptFont IsNot Friend_Index_Button.Font Then ptFont.Dispose()
        If ptImage_Font IsNot Friend_Index_Image_Button.Font Then ptImage_Font.Dispose()

        '*各種ステータス処理
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Status
            ' Statuses "A", "D" and "H" get the full caption and colour logic, "N" and "Z" get the
            ' unused-entry look, and any other status skips straight to the anchor colour. In that
            ' last case the text and colours are left as they were.
            Case "A", "D", "H"
                GoTo Status_Proc_A
            Case "N"
                GoTo Status_Proc_X
            Case "Z"
                GoTo Status_Proc_Z
        End Select
        GoTo Anchor_Proc

Status_Proc_A:
        '*タスクタイトル設定
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Index_Type
            ' Each index type starts with Button_01 and Button_02 on two lines joined by CR LF.
            ' Type "S" stops there, and an unknown type sets no text at all.
            Case "S"
                '*シンプル
                Friend_Index_Button.Text = Me.ptButton_Index.Button_01 & Chr(13) & Chr(10) &
                                                        Me.ptButton_Index.Button_02
            Case "M"
                '*マルチ
                Friend_Index_Button.Text = Me.ptButton_Index.Button_01 & Chr(13) & Chr(10) &
                                                        Me.ptButton_Index.Button_02

                '*オプションコメントの処理
                Select Case dtIndex(dtIndex_Form_032_Entry - 1).Fuka_Line
                    ' For type "M", Fuka_Line "Y" appends Button_04 and Comment_Line is never
                    ' consulted. Button_03 shows only when Fuka_Line is "N" and Comment_Line is
                    ' "Y", so this type shows at most three lines.
                    Case "N"
                        '*Comment Line処理
                        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) &
                                                        Me.ptButton_Index.Button_03
                        End Select
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) &
                                                        Me.ptButton_Index.Button_04
                End Select

            ' Types "L" and "X" can append both extra lines, always Button_04 before Button_03.
            ' For example, Fuka_Line "Y" with Comment_Line "Y" gives four lines in the order 01,
            ' 02, 04, 03.
            Case "L"
                '*ライン（コメント）
                Friend_Index_Button.Text = Me.ptButton_Index.Button_01 & Chr(13) & Chr(10) &
                                                        Me.ptButton_Index.Button_02

                '*オプションコメントの処理
                Select Case dtIndex(dtIndex_Form_032_Entry - 1).Fuka_Line
                    Case "N"
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) &
                                                        Me.ptButton_Index.Button_04
                End Select

                '*オプションコメントの処理
                Select Case dtIndex(dtIndex_Form_032_Entry - 1).Comment_Line
                    Case "N"
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) &
                                                        Me.ptButton_Index.Button_03
                End Select

            Case "X"
                '*ボタン数拡張
                Friend_Index_Button.Text = Me.ptButton_Index.Button_01 & Chr(13) & Chr(10) &
                                                        Me.ptButton_Index.Button_02

                '*オプションコメントの処理
                Select Case dtIndex(dtIndex_Form_032_Entry - 1).Fuka_Line
                    Case "N"
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) &
                                                        Me.ptButton_Index.Button_04
                End Select

                '*オプションコメントの処理
                Select Case dtIndex(dtIndex_Form_032_Entry - 1).Comment_Line
                    Case "N"
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) &
                                                        Me.ptButton_Index.Button_03
                End Select
        End Select

        '*ボタンカラー設定
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Status
            Case "A"
                '*ボタンカラー設定
                Select Case dtIndex(dtIndex_Form_032_Entry - 1).Color_Mode
                    ' Colour mode "N" colours by entry ID: "F" and "W" use the folder colours,
                    ' "C", "L" and "U" the shortcut colours, and all other IDs the file colours. A
                    ' colour mode other than "N" or "S" keeps the current colours.
                    Case "N"
                        Select Case dtIndex(dtIndex_Form_032_Entry - 1).ID
                            Case "F", "W"
                                Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                            Case "C", "L", "U"
                                Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else
                                Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select
                    Case "S"
                        ' Colour mode "S" takes 1-based palette numbers, and 0 keeps the current
                        ' colour. For example, Color_B_No = 3 builds the background from the A, R,
                        ' G and B values of dtIndex_Color(2).
                        If dtIndex(dtIndex_Form_032_Entry - 1).Color_B_No > 0 Then
                            ptColor = dtIndex(dtIndex_Form_032_Entry - 1).Color_B_No
                            Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor - 1).Color_A_No,
                                                                        dtIndex_Color(ptColor - 1).Color_R_No,
                                                                        dtIndex_Color(ptColor - 1).Color_G_No,
                                                                        dtIndex_Color(ptColor - 1).Color_B_No)
                        End If
                        If dtIndex(dtIndex_Form_032_Entry - 1).Color_F_No > 0 Then
                            ptColor = dtIndex(dtIndex_Form_032_Entry - 1).Color_F_No
                            Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor - 1).Color_A_No,
                                                                        dtIndex_Color(ptColor - 1).Color_R_No,
                                                                        dtIndex_Color(ptColor - 1).Color_G_No,
                                                                        dtIndex_Color(ptColor - 1).Color_B_No)
                        End If

                End Select
            ' Held and deleted entries ignore the colour mode and ID and use fixed option colours.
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

        '*アイコン設定
        ptColor = dtIndex(dtIndex_Form_032_Entry - 1).Image_Number

        '*チェックマークの設定
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Check
            ' ptColor now holds the 1-based Image_Number. A check mark "C" overrides every icon
            ' with image 9 of the main form's image list, and a deleted entry shows image 7.
            ' Otherwise Image_ID picks one of four icon tables, where Image_Number 5 reads element
            ' 4, and an unknown ID clears the image.
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
            Case Else
                '*削除スキップ
                Select Case dtIndex(dtIndex_Form_032_Entry - 1).Status
                    Case "D"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Image_ID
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
        GoTo Anchor_Proc

' Status "N" takes its text, colours, optional icon and alignment from dtIndex_Not_Use. The icon
' shows only when Index_Icon_Mode is "S", and the text is centred only when Index_Text_Mode is
' "C".
Status_Proc_X:
        '*テキスト設定
        Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
        Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
        Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font

        '*チェックマークの設定
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Check
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
            Case Else
                If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                    Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                Else
                    Friend_Index_Image_Button.BackgroundImage = Nothing
                End If
        End Select

        '*テキストポジション設定
        If dtIndex_Not_Use.Index_Text_Mode = "C" Then
            Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
        Else
            Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
        End If

        GoTo Anchor_Proc


' Status "Z" looks like "N" except that it uses the delete colours. It has no jump at its end and
' falls straight into Anchor_Proc.
Status_Proc_Z:
        '*テキスト設定
        Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

        '*チェックマークの設定
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Check
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
            Case Else
                If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                    Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                Else
                    Friend_Index_Image_Button.BackgroundImage = Nothing
                End If
        End Select

        '*テキストポジション設定
        If dtIndex_Not_Use.Index_Text_Mode = "C" Then
            Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
        Else
            Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
        End If

' Every path ends here. Anchor "A" greys the image button and any other value leaves it black, and
' its text is cleared so only the background image shows.
Anchor_Proc:
        '*アンカー表示設定
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""
    End Sub

    ''' <summary>
    ''' Shared by the text button, the image button and the form itself. In "Menu" mode, hovering
    ''' over a registered entry expands it to its stored width and marks it "O". Empty entries and
    ''' "Mente" mode are ignored, and hovering never collapses the tab.
    ''' </summary>
    Private Sub Friend_Index_032_Form_MouseEnter(sender As Object, e As EventArgs) Handles Friend_Index_Button.MouseEnter,
                                                                                           Friend_Index_Image_Button.MouseEnter, MyBase.MouseEnter
        '*モードチェック
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                GoTo Index_Menu_Mode
            Case "Mente"
                GoTo Mente_Index_Mode
            Case Else
                Exit Sub
        End Select

Index_Menu_Mode:
        '*登録エントリー以外の処理
        If dtIndex(dtIndex_Form_032_Entry - 1).Status = "N" Or
            dtIndex(dtIndex_Form_032_Entry - 1).Status = "Z" Then GoTo Blanc_Index_Event

        '*フォームサイズ
        Me.Width = dtIndex(dtIndex_Form_032_Entry - 1).Width

        '*オープン
        dtIndex(dtIndex_Form_032_Entry - 1).Mode = "O"
        Exit Sub

Mente_Index_Mode:
        Exit Sub

Blanc_Index_Event:
        Exit Sub

    End Sub

    ''' <summary>
    ''' The button stays disabled while the work runs, so clicks that arrive during a slow process
    ''' start are not handled twice. It is re-enabled afterwards even when the proc mode matched
    ''' neither branch.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        '*クリック伝搬抑止
        Me.Friend_Index_Button.Enabled = False

        '*モードチェック
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
            Case Else
        End Select

        '*クリック伝搬抑止解除
        Me.Friend_Index_Button.Enabled = True

    End Sub

    ''' <summary>
    ''' Routes the click by status, and every branch ends at End_Proc. That label collapses the tab
    ''' and asks Friend_Menu_Form to close, so a failed launch or an unregistered entry still closes
    ''' the menu.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        '*起動オプション定義
        Dim ptStart_Option As New System.Diagnostics.ProcessStartInfo

        '*各種ステータス処理
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Status
            Case "A", "H"
                GoTo Index_Disp_Entry_Exec
            Case "D"
                GoTo Delete_Entry_Exec
            Case "N", "Z"
                GoTo Index_Blanc_Entry_Exec
        End Select
        GoTo End_Proc

' For active or held entries, the ID picks the action: "F" and "W" share the folder code, "C"
' opens the control panel, "L" and "U" start the path directly, and "D" goes to
' Index_Delete_Entry_Exec. Any other ID launches nothing and only collapses the tab.
Index_Disp_Entry_Exec:
        '*ステータス、IDによる分岐処理
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).ID
            Case "F"
                GoTo Folder_Entry_Exec
            Case "W"
                GoTo Work_Entry_Exec
            Case "C"
                GoTo Control_Exec
            Case "L", "U"
                GoTo Shortcut_Entry_Exec
            Case "D"
                GoTo Index_Delete_Entry_Exec
        End Select
        GoTo End_Proc

Folder_Entry_Exec:
Work_Entry_Exec:
        '*ファイラーの動作モードにより処理分け
        Select Case dtOption_Select_29
            ' Option 29 = 0 passes the folder to the program's own filer. The path is stored in
            ' dtOption_Folder_01 and saved to the registry before the process starts with the
            ' arguments "1 REG". Any other value opens the folder in Explorer instead.
            Case 0
                '*別インスタンスで展開
                dtOption_Folder_01 = dtIndex(dtIndex_Form_032_Entry - 1).Path             '*エントリーパス
                Call Friend_Module_Registry_Sub_Folder_Save()         '*初期フォルダをレジストリ更新

                ptStart_Option.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                ptStart_Option.Arguments = "1" & " " & "REG"
                Try
                    ''*ファイラー起動
                    System.Diagnostics.Process.Start(ptStart_Option)
                    '*履歴データの更新
                    dtHistory_Add_Path = dtIndex(dtIndex_Form_032_Entry - 1).Path
                    ' History is recorded only when Process.Start did not throw. On failure, a
                    ' short message appears at the form's right edge (Left + Width) with a width
                    ' of 350.
                    Call Friend_Module_History_Data_Update()

                Catch ex As Exception
                    dtShort_Msg_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + Me.Width
                    dtShort_Msg_Width = 350
                    dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case Else
                '*Explorer経由で展開
                Try
                    ''*ファイラー起動
                    System.Diagnostics.Process.Start("EXPLORER.EXE",
                                                        dtIndex(dtIndex_Form_032_Entry - 1).Path)

                    '*履歴データの更新
                    dtHistory_Add_Path = dtIndex(dtIndex_Form_032_Entry - 1).Path
                    Call Friend_Module_History_Data_Update()

                Catch ex As Exception
                    dtShort_Msg_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + Me.Width
                    dtShort_Msg_Width = 350
                    dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
        End Select

        GoTo End_Proc

' The control panel launch has no path, so no history entry is written for it.
Control_Exec:
        Try
            ''*コントロールパネル起動
            System.Diagnostics.Process.Start("control.exe")

        Catch ex As Exception
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W コントロールパネルの展開" & Chr(13) & Chr(10) &
                          "コントロールパネルにアクセスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Try
        GoTo End_Proc

' Starting the stored path directly lets the shell open it by its file association.
Shortcut_Entry_Exec:
        Try
            ''*ショートカット起動
            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_032_Entry - 1).Path)

            '*履歴データの更新
            dtHistory_Add_Path = dtIndex(dtIndex_Form_032_Entry - 1).Path
            Call Friend_Module_History_Data_Update()

        Catch ex As Exception
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                          "登録されたショートカットにアクセスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Try
        GoTo End_Proc


' A deleted entry launches nothing and only shows a 300-wide notice before collapsing.
Delete_Entry_Exec:
        dtShort_Msg_Top = Me.Top
        dtShort_Msg_Left = Me.Left + Me.Width
        dtShort_Msg_Width = 300
        dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                      "削除されたショートカットです。"
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        GoTo End_Proc

Index_Delete_Entry_Exec:
        '*アイコンタイプチェック（アプリケーション時の処理）
        Select Case dtIndex(dtIndex_Form_032_Entry - 1).Image_ID
            ' For an application icon, Image_Number also indexes dtParg_Icon, whose Path is the
            ' program to run. The entry path is wrapped in Chr(34) quotes so a path with spaces
            ' reaches that program as one argument.
            Case "P"
                '*アプリケーション
                dtParg_Icon_Entry = dtIndex(dtIndex_Form_032_Entry - 1).Image_Number
                ptStart_Option.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                ptStart_Option.Arguments = Chr(34) & dtIndex(dtIndex_Form_032_Entry - 1).Path & Chr(34)
                Try
                    ''*ファイラー起動
                    System.Diagnostics.Process.Start(ptStart_Option)
                    '*履歴データの更新
                    dtHistory_Add_Path = dtIndex(dtIndex_Form_032_Entry - 1).Path
                    Call Friend_Module_History_Data_Update()

                Catch ex As Exception
                    dtShort_Msg_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + Me.Width
                    dtShort_Msg_Width = 350
                    dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            ' Any other icon type opens the entry path through Explorer.
            Case Else
                '*Explorer経由で展開
                Try
                    System.Diagnostics.Process.Start("EXPLORER.EXE",
                                                        dtIndex(dtIndex_Form_032_Entry - 1).Path)
                    '*履歴データの更新
                    dtHistory_Add_Path = dtIndex(dtIndex_Form_032_Entry - 1).Path
                    Call Friend_Module_History_Data_Update()

                Catch ex As Exception
                    dtShort_Msg_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + Me.Width
                    dtShort_Msg_Width = 350
                    dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                  "登録されたファイルにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
        End Select
        GoTo End_Proc

' Empty entries only show a notice and then fall through into End_Proc.
Index_Blanc_Entry_Exec:
        dtShort_Msg_Top = Me.Top
        dtShort_Msg_Left = Me.Left + Me.Width
        dtShort_Msg_Width = 300
        dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                      "未登録のエントリです。"
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()


' Shared exit for every branch above: collapse to the 24-pixel strip, mark "C", then send the
' close request to the menu.
End_Proc:
        '*クローズ
        Me.Width = 24
        dtIndex(dtIndex_Form_032_Entry - 1).Mode = "C"

        '*メニューの開閉要求
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

End Sub


    ''' <summary>
    ''' Maintenance click toggles the check mark. "C" becomes a single space and any other value
    ''' becomes "C", and then the indicator is redrawn so the check image appears or goes away.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_032_Entry - 1).Check = "C" Then
            '*チェックマーククリア
            dtIndex(dtIndex_Form_032_Entry - 1).Check = " "
        Else
            '*チェックマークセット
            dtIndex(dtIndex_Form_032_Entry - 1).Check = "C"
        End If

        '*インジケーターの作り直し
        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' In the menu, the image button toggles the tab. Only Mode "C" counts as closed, so "O" or "T"
    ''' collapses it. In maintenance it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        '*モードチェック
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_032_Entry - 1).Mode = "C" Then
                    '*オープン
                    Me.Width = dtIndex(dtIndex_Form_032_Entry - 1).Width
                    dtIndex(dtIndex_Form_032_Entry - 1).Mode = "O"
                Else
                    '*クローズ
                    Me.Width = 24
                    dtIndex(dtIndex_Form_032_Entry - 1).Mode = "C"
                End If
            Case "Mente"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Only the right button is handled. In the menu, empty entries are ignored and others open the
    ''' property view. In maintenance, every entry goes to the maintenance routine, which refuses
    ''' empty ones itself.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then      'マウスの右ボタンが押されたか調べる 
            '*モードチェック
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_032_Entry - 1).Status
                        Case "N", "Z"
                            Exit Sub
                    End Select
                    Call Friend_Index_Button_Index_プロパティ_Proc()
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Refuses the empty statuses "N" and "Z" with a notice. Otherwise it hands the tab's position,
    ''' the entry and its captions to the update form through shared values, and waits for it.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        '*未定義エントリー拒否
        If dtIndex(dtIndex_Form_032_Entry - 1).Status = "N" Or
            dtIndex(dtIndex_Form_032_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & Chr(13) & Chr(10) &
                          "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If

        '*インデックスメンテナンスの呼び出し
        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width
        dtIndex_Update = dtIndex(dtIndex_Form_032_Entry - 1)
        dtButton_Edit = Me.ptButton_Index
        ' ShowDialog blocks until the update form closes, and that form reads the values set just
        ' above. It is disposed as soon as it returns.
        Friend_Mente_Index_Update_Form.ShowDialog()
        Friend_Mente_Index_Update_Form.Dispose()

        ' Only a return of "N" stores the edited entry and captions back and asks
        ' Folder_Mente_Form to redraw the index. Any other return leaves the entry unchanged.
        If dtUpdate_Form_Return = "N" Then
            dtIndex(dtIndex_Form_032_Entry - 1) = dtIndex_Update
            Me.ptButton_Index = dtButton_Edit
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        End If

    End Sub

    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        '*インデックスプロパティの表示
        dtIndex_Property = dtIndex(dtIndex_Form_032_Entry - 1)

        ' Show is not modal, so the property view reads dtIndex_Property while this tab keeps
        ' running.
        Friend_Property_Messge_Form.Show()

    End Sub

    ''' <summary>
    ''' Drops are accepted only for file lists. Other data keeps the default effect, so the drop is
    ''' refused. This fires only while AllowDrop is on, which Load and Control set just for "N"
    ''' entries in maintenance.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        'ドラッグされているデータがファイルならば、カーソル変更
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy

    End Sub

    ''' <summary>
    ''' Collects up to two existing dropped paths into dtDrop_Path and then arms a timer. The entry
    ''' itself is changed later, in the Tick handler.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        '*ドロップの終了
        Friend_Drop_Timer_032.Stop()
        Friend_Drop_Timer_032.Enabled = False

        '*配列の初期化
        dtDrop_Index_Status = "N"
        ' The count is reset first so a previous drop's paths are never counted again.
        dtDrop_Index_Use_Entry = 0

        'ドラッグされたデータを全部取り出す
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim ptFiles As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Dim ptFile As String

            ' Each path is checked as a folder first, stored as "P", then as a file, stored as
            ' "F". A path that is neither is skipped without being counted.
            For Each ptFile In ptFiles

                'ファイルがどうか確認する
                If System.IO.Directory.Exists(ptFile) Then
                    'ディレクトリの場合（フォルダー優先）
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFile
                Else
                    'ファイルの場合
                    If System.IO.File.Exists(ptFile) Then
                        dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                        dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                        dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFile
                    End If
                End If
                '*複数エントリーのチェック
                If dtDrop_Index_Use_Entry > 1 Then
                    '*複数エントリーの場合オプションへ
                    dtDrop_Index_Status = "O"
                    ' Once a second valid path is counted, the status becomes "O" and the loop
                    ' stops. For example, dropping three files stores the first two, and the third
                    ' is never examined.
                    Exit For
                End If
            Next

            '*効果の設定
            e.Effect = DragDropEffects.Copy
        End If

        '*タイマーのスタート
        Friend_Drop_Timer_032.Interval = 500
        ' Processing is deferred by 500 ms to the Tick handler, after this drop event has
        ' returned. Both handlers stop the timer first, so it fires once per drop.
        Friend_Drop_Timer_032.Enabled = True

    End Sub

    ''' <summary>
    ''' With no stored path it only shows a notice. Otherwise it builds a new index entry from the
    ''' first dropped path and puts that entry into this tab's slot.
    ''' </summary>
    Private Sub Friend_Drop_Timer_032_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_032.Tick
        '*ドロップの終了
        Friend_Drop_Timer_032.Stop()
        Friend_Drop_Timer_032.Enabled = False

        If dtDrop_Index_Use_Entry = 0 Then
            '*ドロップエントリーなしの場合
            dtShort_Msg_Top = Me.Top
            ' The notice is placed 36 pixels right of the form's left edge, not at its right edge
            ' as in the click messages.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            '*ドロップエントリーあり(複数選択はインデックスの1箇所に登録)
            dtDrop_Index_Use_Entry = 1

            '*超過分バッファの作成
            Call Friend_Module_Master_Index_Height_Size_Make()

            '*複数インデックス処理
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                '*ドロップパスの書き込み
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' The count was forced to 1 just above, so the loop runs once with only
                ' dtDrop_Path(0), even when two paths were stored. The entry passes through
                ' dtIndex_Param to the index maker and then to the button maker, in that order.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)

                '*新規インデックスの作成
                Call Friend_Module_New_Index_Make()

                '*インデックスボタンの作成
                Call Friend_Module_New_Index_Button_Make()

                ' Whatever the two routines left in dtIndex_Param becomes the new entry.
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param

            Next

            '*既存エントリーの移転含む変更
            Select Case dtIndex(dtIndex_Form_032_Entry - 1).Anchor
                ' The whole slot is replaced by the new entry, and Anchor is the only value
                ' carried over. An old "A" is kept, and any other value becomes "N".
                Case "A"
                    dtIndex(dtIndex_Form_032_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_032_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_032_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_032_Entry - 1).Anchor = "N"
            End Select

            '*インデックス再表示
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            ' Asks the maintenance form to redraw the index so the tab shows its new entry.
            Exit Sub

        End If

    End Sub

End Class
