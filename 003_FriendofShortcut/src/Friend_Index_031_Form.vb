''' <summary>
''' Shows one shortcut-index entry, the element at dtIndex_Form_031_Entry in the shared dtIndex
''' array, as a tab that is either widened to the entry's stored Width (Mode "O") or shrunk to 24
''' pixels (Mode "C"). The Load handler and the public Friend_Index_031_Control both copy geometry
''' from that entry and then act on the mode code that other code puts in dtIndex_Form_031_Mode
''' before calling. Friend_Image_SetUP rebuilds the button's font, text, colors and icon from the
''' entry and from the button-text record ptButton_Index. Clicks branch on dtIndex_Form_Proc_Mode:
''' in "Menu" the entry's path is launched and the tab collapses, while in "Mente" a click toggles a
''' check mark and a right-click opens an edit dialog. Dropped files and folders are gathered into
''' shared arrays and turned into a replacement entry by a timer tick 500 ms later.
''' </summary>
Public Class Friend_Index_031_Form
    'インデックスの状態を操作する
    '機能詳細
    '   ・インデックスの状態（通常・一時退避・削除・未使用）に対する画像の設定
    '   ・インデックスの状態（開く、閉じる）
    '   ・ショートカットの実行
    '   ・インデックスのメンテナンス
    '共通
    Private ptButton_Entry As Short = 31                         ' 使用するボタン配列の添字
    ' モジュール内変数
    Private ptButton_Index As Dummy_Button
    ' イベントプロシージャ
    Private Sub Friend_Index_031_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' ユーザー定義変数の設定
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' インデックスの初期化・設定
        Me.Top = dtIndex(dtIndex_Form_031_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_031_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_031_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_031_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_031_Proc"
        ' ptButton_Entry is 31, so this takes element 30 of dtButton_Index. It must be set before
        ' Friend_Image_SetUP runs on the next step, because that method reads Button_01 to
        ' Button_04 from it.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        ' インデックスオープン
        Call Friend_Image_SetUP()
        ' Mode "C" collapses the tab whatever the status. "O" depends on status and process mode.
        ' Any other code leaves the stored width in place and does not touch the entry's Mode.
        Select Case dtIndex_Form_031_Mode
            Case "C"                                                                    ' クローズ
                ' 24 pixels is the closed-tab width used throughout this form. Hovering, the image
                ' button and the "O" control path bring back the stored Width.
                Me.Width = 24
                dtIndex(dtIndex_Form_031_Entry - 1).Mode = "C"
            Case "O"
                ' Only statuses "N" and "Z" need the extra checks below. Every other status is
                ' simply recorded as open.
                Select Case dtIndex(dtIndex_Form_031_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"                                                 ' 通常使用
                                Friend_Index_Button.AllowDrop = False
                                ' dtOption_Select_49 decides whether an N/Z entry starts open (0)
                                ' or collapsed (1) in Menu mode. Any other value leaves both the
                                ' width and Mode unchanged.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_031_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_031_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"                                                ' メンテナンス
                                ' In maintenance, drops are accepted on an "N" entry but refused
                                ' on a "Z" entry.
                                If dtIndex(dtIndex_Form_031_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_031_Entry - 1).Mode = "O"
                        End Select
                    ' For these statuses AllowDrop is not touched here, so the button keeps
                    ' whatever value it already had.
                    Case Else
                        dtIndex(dtIndex_Form_031_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Other forms call this after setting dtIndex_Form_031_Mode. Geometry is re-read from the
    ''' entry first, so position and size changes made elsewhere take effect on every call,
    ''' whichever mode code follows.
    ''' </summary>
    Public Sub Friend_Index_031_Control()                                               ' 外部コントロール
        Me.Top = dtIndex(dtIndex_Form_031_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_031_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_031_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_031_Entry - 1).Height
        Select Case dtIndex_Form_031_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_031_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_031_Entry - 1).Status
                    Case "N", "Z"
                        ' As in the load handler, drops are allowed only for "N" entries in Mente
                        ' mode and are always turned off in Menu mode.
                        If dtIndex_Form_Proc_Mode = "Mente" AndAlso dtIndex(dtIndex_Form_031_Entry - 1).Status = "N" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        ' Width and Mode follow the same rules as the Load handler: Select_49 in
                        ' Menu mode, always open in Mente mode.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"                                                 ' 通常使用
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_031_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_031_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"                                                ' メンテナンス
                                dtIndex(dtIndex_Form_031_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_031_Entry - 1).Mode = "O"
                End Select
            ' "S" only recolors the button. The next "R" call goes through Friend_Image_SetUP and
            ' restores the colors the entry defines.
            Case "S"                                                                    ' 選択状態表示
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"                                                                    ' 表示更新
                Call Friend_Image_SetUP()
            Case "C"                                                                    ' クローズ
                Me.Width = 24
                dtIndex(dtIndex_Form_031_Entry - 1).Mode = "C"
            ' "E" marks the entry open and raises a real Click. This runs
            ' Friend_Index_Button_Click with its Menu/Mente dispatch, and in Menu mode that
            ' handler collapses the tab again after launching.
            Case "E"                                                                    ' インデックスダブルクリック
                dtIndex(dtIndex_Form_031_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' The entry's Mode becomes "T" in the shared array before the form closes and is
            ' disposed, so this form instance must not be used after this call.
            Case "T"                                                                    ' インデックス終了
                dtIndex(dtIndex_Form_031_Entry - 1).Mode = "T"
                Me.Close()
                MyBase.Dispose()
            ' "P" and "Q" do nothing beyond the geometry refresh at the top of the method.
            Case "P"                                                                    ' ポップアップオープン
            Case "Q"                                                                    ' ポップアップクローズ
        End Select
    End Sub
    ''' <summary>
    ''' The current Font objects are held in locals so they can be disposed after the replacements
    ''' are assigned below.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim W_Img As Integer
        Dim W_Col As Integer
        ' フォントの設定
        Dim Cur_Friend_Index_Button_Font As Font = Friend_Index_Button.Font
        Dim Cur_Friend_Index_Image_Button_Font As Font = Friend_Index_Image_Button.Font
        ' Select_25 chooses 9, 9.5 or 10 point bold. Any other value is written back to the shared
        ' option as 0, so later calls and other readers see 0 and get 9 point.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(Cur_Friend_Index_Button_Font.FontFamily, 9.0!, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(Cur_Friend_Index_Button_Font.FontFamily, 9.5!, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(Cur_Friend_Index_Button_Font.FontFamily, 10.0!, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(Cur_Friend_Index_Button_Font.FontFamily, 9.0!, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(Cur_Friend_Index_Image_Button_Font.FontFamily, 5.25!)
        ' IsNot compares references, so an old font is disposed only when a different object has
        ' replaced it. The font still shown on the button is never disposed.
        If Cur_Friend_Index_Button_Font IsNot Friend_Index_Button.Font Then Cur_Friend_Index_Button_Font.Dispose()
        If Cur_Friend_Index_Image_Button_Font IsNot Friend_Index_Image_Button.Font Then Cur_Friend_Index_Image_Button_Font.Dispose()
        ' Statuses "A", "D" and "H" build text from the button record. "N" and "Z" use the
        ' dtIndex_Not_Use settings. Any other status leaves text, colors and icon exactly as they
        ' were.
        Select Case dtIndex(dtIndex_Form_031_Entry - 1).Status
            Case "A", "D", "H"
                ' Type "S" gives two lines. "M" adds at most one: Button_04 when Fuka_Line is "Y",
                ' or Button_03 when Fuka_Line is "N" and Comment_Line is "Y". "L" and "X" can add
                ' both, Button_04 before Button_03, so Fuka_Line "Y" with Comment_Line "Y" gives
                ' four lines: 01, 02, 04, 03. Other types keep the old text.
                Select Case dtIndex(dtIndex_Form_031_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_031_Entry - 1).Fuka_Line
                            Case "N"
                                If dtIndex(dtIndex_Form_031_Entry - 1).Comment_Line = "N" Then
                                Else
                                    If dtIndex(dtIndex_Form_031_Entry - 1).Comment_Line = "Y" Then
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                                    End If
                                End If
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_031_Entry - 1).Fuka_Line = "N" Then
                        Else
                            If dtIndex(dtIndex_Form_031_Entry - 1).Fuka_Line = "Y" Then
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                            End If
                        End If
                        If dtIndex(dtIndex_Form_031_Entry - 1).Comment_Line = "N" Then
                        Else
                            If dtIndex(dtIndex_Form_031_Entry - 1).Comment_Line = "Y" Then
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                            End If
                        End If
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_031_Entry - 1).Fuka_Line = "N" Then
                        Else
                            If dtIndex(dtIndex_Form_031_Entry - 1).Fuka_Line = "Y" Then
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                            End If
                        End If
                        If dtIndex(dtIndex_Form_031_Entry - 1).Comment_Line = "N" Then
                        Else
                            If dtIndex(dtIndex_Form_031_Entry - 1).Comment_Line = "Y" Then
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                            End If
                        End If
                End Select
                ' Colors are chosen after the text so that every status in this group gets its own
                ' color pair.
                Select Case dtIndex(dtIndex_Form_031_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" takes option colors chosen by the entry's ID. "S" takes
                        ' custom colors from the dtIndex_Color palette. Any other mode leaves the
                        ' button's colors unchanged.
                        Select Case dtIndex(dtIndex_Form_031_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_031_Entry - 1).ID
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
                                ' Color_B_No and Color_F_No are 1-based palette numbers, and 0
                                ' keeps the current color. For example, Color_B_No 3 reads
                                ' dtIndex_Color(2) and builds the color from its A, R, G and B
                                ' fields in that order.
                                If dtIndex(dtIndex_Form_031_Entry - 1).Color_B_No > 0 Then
                                    W_Col = dtIndex(dtIndex_Form_031_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(W_Col - 1).Color_A_No, dtIndex_Color(W_Col - 1).Color_R_No, dtIndex_Color(W_Col - 1).Color_G_No, dtIndex_Color(W_Col - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_031_Entry - 1).Color_F_No > 0 Then
                                    W_Col = dtIndex(dtIndex_Form_031_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(W_Col - 1).Color_A_No, dtIndex_Color(W_Col - 1).Color_R_No, dtIndex_Color(W_Col - 1).Color_G_No, dtIndex_Color(W_Col - 1).Color_B_No)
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
                W_Img = dtIndex(dtIndex_Form_031_Entry - 1).Image_Number
                ' Precedence is: check mark "C" first (ImageList item 9), then status "D" (item
                ' 7), then the entry's own icon. A checked deleted entry therefore shows item 9.
                Select Case dtIndex(dtIndex_Form_031_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        If dtIndex(dtIndex_Form_031_Entry - 1).Status = "D" Then
                            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(7)
                        Else
                            Select Case dtIndex(dtIndex_Form_031_Entry - 1).Image_ID
                                Case "A"
                                    Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(W_Img - 1).Image
                                Case "F"
                                    Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(W_Img - 1).Image
                                Case "I"
                                    Friend_Index_Image_Button.BackgroundImage = dtImage(W_Img - 1).Image
                                Case "P"
                                    Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(W_Img - 1).Image
                                Case Else
                                    Friend_Index_Image_Button.BackgroundImage = Nothing
                            End Select
                        End If
                End Select
            ' An "N" entry shows the shared text, colors and optional icon from dtIndex_Not_Use.
            ' The check-mark image still takes precedence over that icon.
            Case "N"                                                                    ' 未使用
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                'インデックス画像の設定
                '   未使用
                Select Case dtIndex(dtIndex_Form_031_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
                'インデックステキストの設定
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    ' "C" centers the text and anything else left-aligns it. Only "N" and "Z" set
                    ' TextAlign here, so an entry that moves from N to A keeps the alignment last
                    ' set.
                    Case "C"
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
            ' "Z" shows the same text, icon and alignment as "N" but uses the delete colors.
            Case "Z"
                '   未使用
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_031_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
                'インデックステキストの設定
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
        End Select
        ' Anchor "A" makes the image button gray and any other value makes it black. This runs for
        ' every status, including ones that skipped the branches above.
        Select Case dtIndex(dtIndex_Form_031_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' The image button's text is cleared so that only its background image shows.
        Friend_Index_Image_Button.Text = ""
    End Sub
    ''' <summary>
    ''' Hovering over the form or either button in Menu mode opens any entry whose status is not N
    ''' or Z. Nothing here ever collapses the tab, and Mente mode ignores hover.
    ''' </summary>
    Private Sub Friend_Index_031_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"                                                                 ' 通常使用
                If dtIndex(dtIndex_Form_031_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_031_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_031_Entry - 1).Width
                    dtIndex(dtIndex_Form_031_Entry - 1).Mode = "O"
                End If
            Case "Mente"                                                                ' メンテナンス
        End Select
    End Sub
    ''' <summary>
    ''' The button stays disabled while either handler runs and is re-enabled afterwards, including
    ''' after the Mente redraw.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"                                                                 ' 通常使用
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"                                                                ' メンテナンス
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select
        Friend_Index_Button.Enabled = True
    End Sub
    ''' <summary>
    ''' Statuses "A" and "H" launch according to ID, while "D", "N" and "Z" only show a warning.
    ''' Whatever the branch, and whether the launch succeeds or fails, the tab then collapses and
    ''' the menu form gets a close request.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim Target As New ProcessStartInfo
        Select Case dtIndex(dtIndex_Form_031_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_031_Entry - 1).ID
                    Case "F", "W"
                        ' Select_29 = 0 opens the folder in Friend_of_Filer.exe from the program
                        ' home directory with arguments "1 REG". The folder path itself is not on
                        ' the command line; it is passed through dtOption_Folder_01 and
                        ' Friend_Module_Registry_Sub_Folder_Save first.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_031_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                Target.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                Target.Arguments = "1 REG"
                                ' History is updated only when Process.Start returns without an
                                ' exception. On failure, a short message appears just right of the
                                ' tab, at Left plus Width.
                                Try
                                    Process.Start(Target)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_031_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                ' Any other Select_29 value opens the folder in Explorer, passing
                                ' Path unquoted as the argument.
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_031_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_031_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case "C"                                                            ' コントロールパネル
                        Try
                            ' The control panel is launched without a path, so nothing is added to
                            ' history.
                            Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbNewLine & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "L", "U"                                                       ' リンク、URL
                        Try
                            ' For links and URLs the stored Path itself is handed to Process.Start
                            ' as the thing to start.
                            Process.Start(dtIndex(dtIndex_Form_031_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_031_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' A "D" entry whose icon comes from dtParg_Icon is opened by the program
                        ' stored at that icon's Path. The shared dtParg_Icon_Entry is also set
                        ' here. The file path is wrapped in double quotes so that spaces in it
                        ' arrive as one argument.
                        Select Case dtIndex(dtIndex_Form_031_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_031_Entry - 1).Image_Number
                                Target.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                Target.Arguments = """" & dtIndex(dtIndex_Form_031_Entry - 1).Path & """"
                                Try
                                    Process.Start(Target)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_031_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            ' Any other "D" entry opens its path through Explorer.
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_031_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_031_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Collapsing happens after every branch above, so a failed launch or a warning also closes
        ' the tab.
        Me.Width = 24
        dtIndex(dtIndex_Form_031_Entry - 1).Mode = "C"
        ' Menu mode sends its close request to Friend_Menu_Form, while the maintenance paths below
        ' send theirs to Folder_Mente_Form.
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Toggles Check between "C" and a single space, then redraws so the check image (ImageList
    ''' item 9) appears or disappears. No other part of the entry changes.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_031_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_031_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_031_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click          ' クローズ指示で発生
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"                     ' 通常使用
                ' In Menu mode the image button toggles between the stored width and 24 pixels,
                ' keeping the entry's Mode in step with the width.
                If dtIndex(dtIndex_Form_031_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_031_Entry - 1).Width
                    dtIndex(dtIndex_Form_031_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_031_Entry - 1).Mode = "C"
                End If
            Case "Mente"                    ' メンテナンス
        End Select
    End Sub
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button acts. Menu mode shows the property window for entries that are in
        ' use, and Mente mode opens the edit dialog.
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"                 ' 通常使用
                    Select Case dtIndex(dtIndex_Form_031_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"                ' メンテナンス
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        ' Entries with status N or Z are refused with a message. Otherwise, the entry and button
        ' texts are copied into the shared dtIndex_Update and dtButton_Edit for the dialog to
        ' edit.
        If dtIndex(dtIndex_Form_031_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_031_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbNewLine & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_031_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' ShowDialog blocks until the dialog closes, so dtUpdate_Form_Return is read only
            ' after editing ends. Disposing the default instance makes the next access build a
            ' fresh dialog.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            ' The edited copies are written back only when the dialog returns "N". Any other
            ' return value discards the edits.
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_031_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                ' After saving, the maintenance form is asked to close the indexes so they reflect
                ' the new data.
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()                ' インデックスをクローズ
            End If
        End If
    End Sub
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' The entry is copied into the shared dtIndex_Property before the modeless property form
        ' is shown, so that form reads this entry.
        dtIndex_Property = dtIndex(dtIndex_Form_031_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' インデックスへプッシュされてカーソルが入った時の処理
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' The Copy effect is offered only for file-drop data. For anything else the effect
            ' stays None and no drop follows.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' 対象のインデックスへプッシュされた時の処理
        Friend_Drop_Timer_031.Stop()
        Friend_Drop_Timer_031.Enabled = False
        ' The shared status and counter are reset on each drop. Status "O" later marks that more
        ' than one usable path arrived.
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim MyFiles() As String
            MyFiles = e.Data.GetData(DataFormats.FileDrop)
            ' ループしてファイル名を取り出し
            For Each FL As String In MyFiles
                ' Directories are stored with Mode "P" and existing files with Mode "F". Dropped
                ' names that are neither are skipped and not counted.
                If IO.Directory.Exists(FL) = True Then
                    ' ディレクトリの場合
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = FL
                ElseIf IO.File.Exists(FL) = True Then
                    ' ファイルの場合
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = FL
                End If
                ' Collection stops at the second usable path, so dtDrop_Path gets at most two
                ' entries. For example, with three folders dropped, the first makes the count 1,
                ' the second makes it 2, and the loop exits.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' Creating the entry is deferred 500 ms, so the work runs after the drag-drop event has
        ' returned.
        Friend_Drop_Timer_031.Interval = 500
        Friend_Drop_Timer_031.Enabled = True
    End Sub
    Private Sub Friend_Drop_Timer_031_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_031.Tick
        Dim Use_Entry As Short
        ' The timer is stopped first so each drop produces exactly one tick.
        Friend_Drop_Timer_031.Stop()
        Friend_Drop_Timer_031.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first dropped path becomes an index entry even
            ' when two were collected.
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            Use_Entry = dtDrop_Index_Use_Entry
            ' dtDrop_Index_Entry is a shared variable used as the loop counter. Each pass hands
            ' the path to the two module routines through dtIndex_Param and then stores the built
            ' entry back into dtIndex_Drop.
            For dtDrop_Index_Entry = 1 To Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The new entry replaces this form's entry entirely. Only the anchor carries over: "A"
            ' stays "A" and any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_031_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_031_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_031_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_031_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_031_Entry - 1).Anchor = "N"
            End Select
            ' After the replacement, the maintenance form is asked to close the indexes.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' With no usable path, the warning is placed 36 pixels right of the form's left edge
            ' rather than beside its current width.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
