' Shows one shortcut index as a small form: it sizes itself from a slot of the shared dtIndex
' array, draws its caption, colours and icon, and opens or collapses to a 24-pixel strip. The slot
' is chosen by dtIndex_Form_017_Entry, and the button captions come from dtButton_Index entry 17.
' Outside code sets dtIndex_Form_017_Mode and calls Friend_Index_017_Control to move, redraw,
' highlight, expand or close the form. Clicks and right-clicks act in one of two ways, chosen by
' dtIndex_Form_Proc_Mode ("Menu" or "Mente"). Files dropped in "Mente" mode are gathered at once
' and registered by a 500 ms timer.
Imports System.IO
Public Class Friend_Index_017_Form
    ''' <summary>
    ''' インデックスエントリー
    ''' </summary>
    Private ptButton_Entry As Short = 17
    ''' <summary>
    ''' インデックスボタン
    ''' </summary>
    Private ptButton_Index As Dummy_Button
    ''' <summary>
    ''' インデックスフォーム　ロード時の処理
    ''' </summary>
    Private Sub Friend_Index_017_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ''設定前処理---------------------------------------------------------------
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Every dtIndex lookup in this class subtracts one because dtIndex_Form_017_Entry counts
        ' from 1, so entry 1 reads dtIndex(0). ptButton_Entry works the same way: its value 17
        ' reads dtButton_Index(16).
        Me.Top = dtIndex(dtIndex_Form_017_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_017_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_017_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_017_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_017_Proc"
        ''インデックスの設定
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        ''設定処理-----------------------------------------------------------------
        Friend_Image_SetUP()
        ''動作モード
        Select Case dtIndex_Form_017_Mode
            ' Status "N" and "Z" get special handling here, while every other status simply
            ' records Mode "O". The form keeps the full stored width unless a branch below narrows
            ' it.
            Case "O" ''オープン
                Select Case dtIndex(dtIndex_Form_017_Entry - 1).Status
                    Case "N", "Z"
                        ' Drops are never allowed in "Menu" mode. In "Mente" mode they are allowed
                        ' only for status "N", so a "Z" entry cannot take drops.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                ' dtOption_Select_49 picks the starting state of an "N" or "Z"
                                ' entry in menu mode: 0 leaves it open and 1 collapses it to 24
                                ' pixels. Any other value leaves both Width and Mode as they were.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_017_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_017_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                If dtIndex(dtIndex_Form_017_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_017_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                            dtIndex(dtIndex_Form_017_Entry - 1).Mode = "O"
                End Select
            ' "C" always starts collapsed, whatever the status. Other mode values only set
            ' position, size, caption and image, and leave Mode untouched.
            Case "C" ''クローズ
                Me.Width = 24
                dtIndex(dtIndex_Form_017_Entry - 1).Mode = "C"
        End Select
        ''----------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' インデックス表示制御
    ''' </summary>
    Public Sub Friend_Index_017_Control()
        ''コントロール設定
        Me.Top = dtIndex(dtIndex_Form_017_Entry - 1).Top
        ' Re-applies the stored geometry on every call, so a caller can move or resize the form by
        ' changing the dtIndex slot first and then calling with any mode.
        Me.Left = dtIndex(dtIndex_Form_017_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_017_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_017_Entry - 1).Height
        ''動作モード
        Select Case dtIndex_Form_017_Mode
            ' Unlike the load handler, the drop rule here is one combined test: AllowDrop becomes
            ' true only for status "N" in "Mente" mode, and false in every other case.
            Case "O" ''オープン
                Me.Width = dtIndex(dtIndex_Form_017_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_017_Entry - 1).Status
                    Case "N", "Z"
                        If dtIndex(dtIndex_Form_017_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' This is the same dtOption_Select_49 rule as at load: 0 opens, 1
                                ' collapses to 24 pixels, and other values leave Mode unchanged.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_017_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_017_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_017_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_017_Entry - 1).Mode = "O"
                End Select
            ' Highlighting only swaps the button colours to the selection colours. Mode and size
            ' stay as they are, and a later "R" call redraws the normal colours.
            Case "S" ''シャドー
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R" ''再表示
                Friend_Image_SetUP()
            Case "C" ''クローズ
                Me.Width = 24
                dtIndex(dtIndex_Form_017_Entry - 1).Mode = "C"
            ' Marks the entry open and then raises the index button's Click. In "Menu" mode that
            ' runs the launch path, which ends by collapsing the form again.
            Case "E" ''展開
                dtIndex(dtIndex_Form_017_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' Records Mode "T" before the form closes, so code reading the dtIndex slot afterwards
            ' can tell the form was removed this way.
            Case "T" ''TimerDelete
                dtIndex(dtIndex_Form_017_Entry - 1).Mode = "T"
                Me.Close()
                MyBase.Dispose()
            ' "P" and "Q" are accepted on purpose and change nothing beyond the geometry already
            ' applied above.
            Case "P", "Q" ''Post・Quit
        End Select
    End Sub
    ''' <summary>
    ''' フォームイメージ再構築処理
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        ' w_Color_index holds a 1-based number throughout: first an entry in dtIndex_Color for
        ' custom colours, later an icon number from Image_Number.
        Dim w_Color_index As Integer
        ''フォント・フォントサイズ設定-設定情報を取り込み-
        Dim w_Font_Index_Button_Point As Font = Friend_Index_Button.Font
        Dim w_Font_Index_Image_Button_Point As Font = Friend_Index_Image_Button.Font
        ''フォント・フォントサイズ設定
        Select Case dtOption_Select_25 ''dtOption_Select_25 = タイトルフォントタイプ [0=S,1=M,2=L]
            Case 0
                Friend_Index_Button.Font = New Font(w_Font_Index_Button_Point.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(w_Font_Index_Button_Point.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(w_Font_Index_Button_Point.FontFamily, 10, FontStyle.Bold)
            ' An out-of-range dtOption_Select_25 is written back as 0, so the shared option is
            ' corrected for later readers as well as for this button.
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(w_Font_Index_Button_Point.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(w_Font_Index_Image_Button_Point.FontFamily, 5.25)
        ' The old fonts are captured before being replaced and disposed only when the control now
        ' holds a different Font object. Since new fonts are always created above, the old ones
        ' are released each time this runs.
        If w_Font_Index_Button_Point IsNot Friend_Index_Button.Font Then w_Font_Index_Button_Point.Dispose()
        If w_Font_Index_Image_Button_Point IsNot Friend_Index_Image_Button.Font Then w_Font_Index_Image_Button_Point.Dispose()
        ''インデックス状態
        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Status
            ' Only status "A", "D" and "H" build the caption from the button lines. Status "N" and
            ' "Z" use the dtIndex_Not_Use settings instead, and any other status keeps the current
            ' text, colours and icon; only the anchor colour below changes.
            Case "A", "D", "H"
                Select Case dtIndex(dtIndex_Form_017_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Fuka_Line
                            Case "N"
                                If dtIndex(dtIndex_Form_017_Entry - 1).Comment_Line = "Y" Then
                                    Friend_Index_Button.Text &= vbCrLf & ptButton_Index.Button_03
                                End If
                            Case "Y"
                                Friend_Index_Button.Text &= vbCrLf & ptButton_Index.Button_04
                            End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text &= vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text &= vbCrLf & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf &
                                                   ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text &= vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text &= vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select
                ''ボタン色の設定
                Select Case dtIndex(dtIndex_Form_017_Entry - 1).Status
                    ' Only status "A" takes per-entry colours. "H", "D" and anything else fall to
                    ' fixed option colours, with unknown statuses using the hold colours.
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_017_Entry - 1).ID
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
                                ' Colour_B_No and Colour_F_No count from 1 into dtIndex_Color, and
                                ' 0 keeps the current colour. For example, Color_B_No = 3 reads
                                ' dtIndex_Color(2) and builds the back colour from its A, R, G and
                                ' B numbers.
                                If dtIndex(dtIndex_Form_017_Entry - 1).Color_B_No > 0 Then
                                    w_Color_index = dtIndex(dtIndex_Form_017_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(w_Color_index - 1).Color_A_No, dtIndex_Color(w_Color_index - 1).Color_R_No,
                                                                                   dtIndex_Color(w_Color_index - 1).Color_G_No, dtIndex_Color(w_Color_index - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_017_Entry - 1).Color_F_No > 0 Then
                                    w_Color_index = dtIndex(dtIndex_Form_017_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(w_Color_index - 1).Color_A_No, dtIndex_Color(w_Color_index - 1).Color_R_No,
                                                                                   dtIndex_Color(w_Color_index - 1).Color_G_No, dtIndex_Color(w_Color_index - 1).Color_B_No)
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
                ''アイコンの設定
                w_Color_index = dtIndex(dtIndex_Form_017_Entry - 1).Image_Number
                Select Case dtIndex(dtIndex_Form_017_Entry - 1).Check
                    Case "C"
                        ' A Check of "C" takes priority over every other icon rule and shows
                        ' ImageList image 9. Next, status "D" shows image 7, and otherwise
                        ' Image_ID picks which icon array Image_Number is read from.
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                ' Image_Number is 1-based in each array, so Image_Number 4 with
                                ' Image_ID "F" shows dtIcon_Folder(3). An unknown Image_ID clears
                                ' the icon.
                                Select Case dtIndex(dtIndex_Form_017_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(w_Color_index - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(w_Color_index - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(w_Color_index - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(w_Color_index - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' Status "N" takes text, colours, icon and alignment from dtIndex_Not_Use. A Check of
            ' "C" still overrides the icon.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_017_Entry - 1).Check
                    Case "C"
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
            ' Status "Z" uses the same text, icon and alignment rules as "N", but shows the delete
            ' colours instead of the dtIndex_Not_Use colours.
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_017_Entry - 1).Check
                    Case "C"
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
        ''アンカーの設定
        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Anchor
            ' The anchor flag is shown only through the image button's back colour: gray when
            ' Anchor is "A" and black otherwise. This runs for every status.
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' The image button is cleared on every redraw so that only its background image shows.
        Friend_Index_Image_Button.Text = ""
    End Sub
    ''' <summary>
    ''' マウスがフォームに入った時の処理
    ''' </summary>
    Private Sub Friend_Index_017_Form_MouseEnter(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.MouseEnter,
                                                                                           Friend_Index_Button.MouseEnter,
                                                                                           MyBase.MouseEnter
        ' Hovering over the image button, the index button or the form itself expands the entry in
        ' menu mode. Status "N" and "Z" entries never expand this way, and nothing happens in
        ' "Mente" mode.
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_017_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_017_Entry - 1).Status = "Z" Then
                    '処理なし
                Else
                    Me.Width = dtIndex(dtIndex_Form_017_Entry - 1).Width
                    dtIndex(dtIndex_Form_017_Entry - 1).Mode = "O"
                End If
            Case "Mente"
                '処理なし
        End Select
    End Sub
    ''' <summary>
    ''' インデックスボタンのクリック処理
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the chosen mode's handler runs, so no second click can
        ' reach it mid-action; it is re-enabled when the handler returns.
        Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Friend_Index_Button_Click_Proc_Mente()
        End Select
        Friend_Index_Button.Enabled = True
    End Sub
    ''' <summary>
    ''' インデックスボタンのクリック処理-MENUモード-
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' The start-info object is shared by the branches that launch through Friend_of_Filer.exe
        ' and through a program from dtParg_Icon; the other branches call Process.Start directly.
        Dim mpProcStartInfo As New System.Diagnostics.ProcessStartInfo()
        ''エントリーの確認
        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Status
            ' Only status "A" and "H" launch anything. Status "D", "N" and "Z" show a warning, and
            ' other statuses do nothing before the form collapses below.
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_017_Entry - 1).ID
                    Case "F", "W"
                        ''フォルダーの場合は直接アクセスで処理
                        Select Case dtOption_Select_29
                            ' When dtOption_Select_29 is 0, the folder path is stored in
                            ' dtOption_Folder_01 and saved through the registry routine before
                            ' Friend_of_Filer.exe starts with "1 REG". Any other value opens the
                            ' folder in Explorer.
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_017_Entry - 1).Path
                                Friend_Module_Registry_Sub_Folder_Save()
                                mpProcStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                mpProcStartInfo.Arguments = "1 REG"
                                Try
                                    ' The history update follows the launch inside the Try block,
                                    ' so a path is added to history only when Process.Start did
                                    ' not throw.
                                    System.Diagnostics.Process.Start(mpProcStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_017_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '表示メッセージの設定処理
                                    dtShort_Msg_Top = Me.Top
                                    ' Warnings appear just right of the form, measured before it
                                    ' collapses. For example, with Left 100 and Width 200, the
                                    ' message starts at x = 300.
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_017_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_017_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '表示メッセージの設定処理
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' Opening the control panel does not update the history, unlike the other
                    ' launch branches.
                    Case "C"
                        Try
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            '表示メッセージの設定処理
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf &
                                          "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "L", "U"
                        Try
                            ' "L" and "U" entries hand the stored path straight to Process.Start,
                            ' so the system decides what opens it.
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_017_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_017_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            '表示メッセージの設定処理
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_017_Entry - 1).Image_ID
                            Case "P"
                                ' The entry's Image_Number is also stored in the shared
                                ' dtParg_Icon_Entry. It picks the program whose Path is launched
                                ' with this entry's path as its argument.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_017_Entry - 1).Image_Number
                                mpProcStartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ' The path is wrapped in double quotes so that a path containing
                                ' spaces reaches the program as one argument.
                                mpProcStartInfo.Arguments = """" & dtIndex(dtIndex_Form_017_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(mpProcStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_017_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '表示メッセージの設定処理
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_017_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_017_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '表示メッセージの設定処理
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            Case "D"
                '表示メッセージの設定処理
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                '表示メッセージの設定処理
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                              "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Every menu click ends collapsed and asks Friend_Menu_Form to close the index, whether or
        ' not the launch succeeded or a warning was shown.
        Me.Width = 24
        dtIndex(dtIndex_Form_017_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' インデックスボタンのクリック処理-MENTEモード-
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        ' In maintenance mode a click only toggles the Check mark between "C" and a single space.
        ' It is then redrawn so the image-9 icon appears or disappears.
        If dtIndex(dtIndex_Form_017_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_017_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_017_Entry - 1).Check = "C"
        End If
        Friend_Image_SetUP()
    End Sub
    ''' <summary>
    ''' インデックスIMAGEボタンのクリック処理
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                '表示制御
                If dtIndex(dtIndex_Form_017_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_017_Entry - 1).Width
                    dtIndex(dtIndex_Form_017_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_017_Entry - 1).Mode = "C"
                End If
            Case "Mente"
                '処理なし 
        End Select
    End Sub
    ''' <summary>
    ''' インデックスボタンのマウスダウン処理
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button does anything here; left clicks are handled by the Click handler.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            '---Windows 標準フォームでは、ボタンの選択破線が残る場合がある！
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    ' In menu mode a right-click on an "N" or "Z" entry does nothing. Any other
                    ' status opens the property view.
                    Select Case dtIndex(dtIndex_Form_017_Entry - 1).Status
                        Case "N", "Z"
                            '処理なし
                        Case Else
                            Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente" '' メンテナンスモードの処理
                    ' In maintenance mode every right-click goes to the edit path, which itself
                    ' rejects "N" and "Z" entries.
                    Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' インデックスボタンの右クリック時の処理-メンテモード-
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        ' Entries with status "N" or "Z" cannot be edited. The warning is shown and the method
        ' returns before any shared edit data is touched.
        If dtIndex(dtIndex_Form_017_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_017_Entry - 1).Status = "Z" Then
            '表示メッセージの設定処理
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf &
                          "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If
        '処理準備-メンテナンスの実行-
        ''更新フォームCALL情報の設定[表示位置設定]
        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width
        ''(更新)インデックスデータ
        dtIndex_Update = dtIndex(dtIndex_Form_017_Entry - 1)
        ''(更新)インデックスボタンデータ
        dtButton_Edit = ptButton_Index
        ' ShowDialog blocks until the edit form closes, and the form is disposed straight after.
        ' Its result is read only from dtUpdate_Form_Return.
        Friend_Mente_Index_Update_Form.ShowDialog()
        Friend_Mente_Index_Update_Form.Dispose()
        ' Only a return of "N" copies the edited entry and button lines back and asks
        ' Folder_Mente_Form to close the index. Any other return leaves the slot and
        ' ptButton_Index as they were.
        If dtUpdate_Form_Return = "N" Then  ''メンテナンス実行
            ''更新情報の取り込み
            ''インデックス情報
            dtIndex(dtIndex_Form_017_Entry - 1) = dtIndex_Update
            ''インデックスボタン情報
            ptButton_Index = dtButton_Edit
            ''コントロールの再描画---------------------------------------------------
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest() ''クローズの依頼
        End If
    End Sub
    ''' <summary>
    ''' インデックスボタンのプロパティの表示処理-右クリック-
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' The property form reads the entry from dtIndex_Property, so the entry is copied there
        ' before Show. Show is modeless and returns at once.
        dtIndex_Property = dtIndex(dtIndex_Form_017_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub
    ''' <summary>
    ''' インデックスボタンのドラッグエンター処理
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ''インデックスへのドロップを許可（ファイル・ディレクトリー）
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then ''ドロップされたオブジェクトが、ファイルまたはディレクトリーの場合
            ' Only file and folder lists get the Copy effect; any other data keeps the default
            ' effect, so DragDrop is not raised for it.
            e.Effect = DragDropEffects.Copy ''ドロップエフェクトを有効にする
        End If
    End Sub
    ''' <summary>
    ''' インデックスボタンのドラッグドロップ処理
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        Dim w_File As String
        ''タイマーを停止(ドロップ処理中にドラッグドロップが発生した時の考慮)
        Friend_Drop_Timer_017.Stop()
        ' A drop during the 500 ms wait cancels the pending tick, so the new drop replaces the old
        ' one instead of both being registered.
        Friend_Drop_Timer_017.Enabled = False
        ''ドロップ対象のインデックスエントリーの初期化
        dtDrop_Index_Status = "N"
        ' Resetting the count and status to "N" means that a drop with no existing paths leaves
        ' the count at 0, and the tick then shows the "nothing to register" warning.
        dtDrop_Index_Use_Entry = 0
        ''ドラッグされたデータの処理-ディレクトリー/ファイルの判定と処理-
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then ''ドロップされたオブジェクトが、ファイルまたは複数ファイル（リスト）
            ' Each path is checked against the file system. Folders are stored with Mode "P" and
            ' files with Mode "F", and paths that do not exist are skipped without being counted.
            For Each w_File In CType(e.Data.GetData(DataFormats.FileDrop), String())
                If Directory.Exists(w_File) Then ''ディレクトリーの場合
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = w_File
                ElseIf File.Exists(w_File) Then  ''ファイルの場合
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = w_File
                End If
                ' Collection stops at two usable paths and sets status "O". For example, dropping
                ' a folder, a missing path and two files stores the folder and the first file, and
                ' ignores the last file.
                If dtDrop_Index_Use_Entry > 1 Then ''エントリー数が2件以上あった場合にループを終了
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            ' The Copy effect is set whether or not any path was usable; registration happens
            ' later in the timer tick.
            e.Effect = DragDropEffects.Copy
        End If
        ''移動タイマーの起動
        Friend_Drop_Timer_017.Interval = 500
        Friend_Drop_Timer_017.Enabled = True
    End Sub
    ''' <summary>
    ''' ドラッグドロップ移動タイマー
    ''' </summary>
    Private Sub Friend_Drop_Timer_017_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_017.Tick
        ''タイマーを停止
        Friend_Drop_Timer_017.Stop()
        ' The timer is stopped first so each drop is processed once per tick.
        Friend_Drop_Timer_017.Enabled = False
        ''インデックスドロップ処理-1-
        If dtDrop_Index_Use_Entry > 0 Then
            ''インデックス-当コントロール-設定処理
            ''インデックスドロップ処理-2-
            ''-対象となる最適なインデックスエントリー・ボタンエントリーを決定するための最適化処理
            ''・ドロップ元とドロップ先の大きさを比較して指定エントリー数のインデックスを準備する
            dtDrop_Index_Use_Entry = 1
            Friend_Module_Master_Index_Height_Size_Make()
            ''インデックスドロップ処理-3-
            ''インデックス配列(w_Index)の更新
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Friend_Module_New_Index_Make()
                Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ''インデックス配列(w_Index)の更新
            If dtIndex(dtIndex_Form_017_Entry - 1).Anchor = "A" Then
                dtIndex(dtIndex_Form_017_Entry - 1) = dtIndex_Drop(0)
                dtIndex(dtIndex_Form_017_Entry - 1).Anchor = "A"
            Else
                dtIndex(dtIndex_Form_017_Entry - 1) = dtIndex_Drop(0)
                dtIndex(dtIndex_Form_017_Entry - 1).Anchor = "N"
            End If
            ' After updating the slot, the tick asks Folder_Mente_Form to close the index and
            ' returns, so the warning below is skipped.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            Exit Sub
        End If
        '処理終了-1-
        '処理終了-2-
        '表示メッセージの設定処理
        dtShort_Msg_Top = Me.Top
        ' This warning is placed 36 pixels right of the form's left edge, not at its right edge
        ' like the other warnings.
        dtShort_Msg_Left = Me.Left + 36
        dtShort_Msg_Width = 350
        dtShort_Msg = "*W インデックスに登録する情報がありません。"
        ' This point is reached only when no dropped path existed as a file or folder, because the
        ' count is still 0.
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()
    End Sub
End Class
