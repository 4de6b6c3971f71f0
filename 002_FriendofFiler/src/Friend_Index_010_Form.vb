' Shows one floating index button, a labelled main button and an icon button, placed and coloured
' from a 1-based entry of the shared dtIndex table. The owner sets dtIndex_Form_010_Entry and
' dtIndex_Form_010_Mode first and then either loads the form or calls Friend_Index_010_Control,
' which copies both values into fields and runs the matching action. Friend_Image_SetUP redraws
' the button text, colours and icon from the entry, and the click handlers open the entry's
' folder, shortcut or file. Right-clicking the main button opens a context menu whose choice is
' passed through shared dt variables to the rename and file-access dialogs and back to the main
' filer form.
Imports System.IO
Public Class Friend_Index_010_Form
#Disable Warning IDE1006 ' 命名スタイル
    ''' <summary>
    ''' 1-based number of this form's row in dtIndex, so every lookup subtracts one: entry 1 reads
    ''' dtIndex(0). It is copied from the shared global only on load and in
    ''' Friend_Index_010_Control, so a later change to the global has no effect until one of those
    ''' runs.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Request code copied from dtIndex_Form_010_Mode; load acts only on "C" and "O", and
    ''' Friend_Index_010_Control handles the other codes.
    ''' </summary>
    Dim pvIndex_Mode As Char
#Enable Warning IDE1006 ' 命名スタイル

    '**********************************************************
    '　処理名：フォームロード処理
    '**********************************************************
    Private Sub Friend_Index_010_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These globals must be set before the form loads, because every step below indexes
        ' dtIndex with the copied entry.
        pvIndex_Entry = dtIndex_Form_010_Entry
        pvIndex_Mode = dtIndex_Form_010_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The stored position and size are applied first, so a "C" request below can narrow the
        ' width afterwards without losing the saved width in dtIndex.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The process ID in the caption tells apart the index forms of several running instances.
        Me.Text = "Friend_of_Filer_Index_010(" & dtProgram_Process_ID & ")"

        'フォルダボタンイメージコントロール
        Call Friend_Image_SetUP()

        ' Any other mode leaves the form at full stored width and does not touch the entry's Mode
        ' field.
        Select Case pvIndex_Mode
            Case "C"
                ' Only the width is narrowed to 24 pixels; the row keeps its stored Width, so a
                ' later "O" request in Friend_Index_010_Control restores it.
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
        Exit Sub

    End Sub
    '**********************************************************
    '　処理名：Index_Mode制御メイン
    '**********************************************************
    Public Sub Friend_Index_010_Control()
        ' Re-reads the shared entry and mode on each call, so one form instance can serve whatever
        ' request the caller has just put in the globals.
        pvIndex_Entry = dtIndex_Form_010_Entry
        pvIndex_Mode = dtIndex_Form_010_Mode
        '登録されている位置に移動する
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left

        '幅の設定
        Me.Width = dtIndex(pvIndex_Entry - 1).Width

        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Select Case pvIndex_Mode
            Case "O"
                ' Repeats the width assignment above and marks the entry open; together with the
                ' "C" branch of the load handler this is the open/collapse pair.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' Selection highlight uses the option colours; it lasts until another request,
                ' such as "R", redraws the button through Friend_Image_SetUP.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                ' "R" only redraws from the current table data, for example after the entry's
                ' status or colours changed elsewhere.
                Call Friend_Image_SetUP()
            Case "P"
                ' Raises the icon button's Click handler, so "P" toggles the entry's check mark
                ' just as a user click would.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                ' Opens the right-click context menu without a mouse event, with the same globals
                ' and dialogs as a real right-click.
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' Mode is set to "O" before the simulated click, and the click may end by calling
                ' the main form's close request.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' After Close and Dispose no member of this form may be used again; the owner has
                ' to create a new instance for the entry.
                Me.Close()
                MyBase.Dispose()
            Case "Q"
                '未処理
        End Select
        Exit Sub
    End Sub
    '**********************************************************
    '　処理名　:　インデクッスイメージセット・表示処理
    '**********************************************************
    Private Sub Friend_Image_SetUP()
        '**********************************
        '　ボタン　フォントの設定
        Dim Control_Font As Font = Friend_Index_Button.Font
        ' Both current fonts are kept so they can be released after the new fonts replace them.
        Dim Image_Font As Font = Friend_Index_Image_Button.Font
        'ボタン　フォントの設定　反映
        Select Case dtOption_Select_25
            ' dtOption_Select_25 picks the bold size: 0 gives 9 points, 1 gives 9.5, 2 gives 10.
            Case 0
                Friend_Index_Button.Font = New Font((Control_Font.FontFamily), 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font((Control_Font.FontFamily), 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font((Control_Font.FontFamily), 10, FontStyle.Bold)
            Case Else
                ' An out-of-range option is written back as 0, so the shared setting is corrected
                ' as well as the displayed size.
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font((Control_Font.FontFamily), 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font((Image_Font.FontFamily), 7.25)                 'マニュアルIndex時のSeriesボタンフォント設定
        ' The old font is released only if it is not the form's own Font, which a control inherits
        ' while it has no font of its own and which must stay alive.
        If Control_Font IsNot Me.Font AndAlso Control_Font IsNot Friend_Index_Button.Font Then Control_Font.Dispose()
        If Image_Font IsNot Me.Font AndAlso Image_Font IsNot Friend_Index_Image_Button.Font Then Image_Font.Dispose()
        '**********************************
        '　ボタンの表示文字・カラー設定
        '*****************************************
        If dtIndex(pvIndex_Entry - 1).Status = "A" Or dtIndex(pvIndex_Entry - 1).Status = "D" Or dtIndex(pvIndex_Entry - 1).Status = "H" Then
            ' Text lines are joined with CR LF. "F" shows one line; "S" shows Button_01 and
            ' Button_02 and adds Button_04 when Fuka_Line is "Y"; "M" and "L" can also add
            ' Button_03 before it. For example, "M" with both flags "Y" shows four lines,
            ' Button_01 to Button_04 in order.
            Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                Case "F"
                    Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                Case "S"
                    Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_02
                    '付加行
                    Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Case "N"
                        Case "Y"
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_04
                        Case Else

                    End Select
                Case "M"
                    Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_02
                    'コメントライン
                    Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                        Case "N"
                        Case "Y"
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_03
                    End Select
                    '付加行
                    Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Case "N"
                        Case "Y"
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_04
                        Case Else
                    End Select
                Case "L"
                    Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_02
                    'コメントライン
                    Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                        Case "N"
                        Case "Y"
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_03
                    End Select
                    '付加行
                    Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Case "N"
                        Case "Y"
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_04
                        Case Else
                    End Select
            End Select

            ' Colours follow the status: hold and delete use fixed option colours, and only active
            ' entries choose by Color_Mode.
            Select Case dtIndex(pvIndex_Entry - 1).Status
                Case "A"
                    'カラーモード
                    Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                        ' "N" takes option colours by the entry's ID: folder colours for "F",
                        ' shortcut colours for "L", file colours for anything else.
                        Case "N"
                            'オプション設定優先
                            Select Case dtIndex(pvIndex_Entry - 1).ID
                                Case "F"
                                    Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                    Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                Case "L"
                                    Me.Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                    Me.Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                                Case Else
                                    Me.Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                    Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                            End Select
                        Case "S"

                            ' "S" builds colours from the entry's stored ARGB components;
                            ' Color.FromArgb throws ArgumentException if any component is outside
                            ' 0 to 255. A Color_Mode other than "N" or "S" leaves the colours
                            ' unchanged.
                            Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                            Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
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
        Else
            Exit Sub
        End If
        '**********************************
        'Iconファイル表示処理
        Dim Image_IDX As Integer = dtIndex(pvIndex_Entry - 1).Image_Number
        'Iconインデックスにセット
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
        Else
            Select Case dtIndex(pvIndex_Entry - 1).Status
                Case "D"
                    ' Deleted entries show ImageList image 7 instead of their own icon.
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                Case Else
                    Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                        Case "A"
                            Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(Image_IDX - 1).Image
                        Case "F"
                            Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(Image_IDX - 1).Image
                        Case "I"
                            Friend_Index_Image_Button.BackgroundImage = dtImage(Image_IDX - 1).Image
                        Case "P"
                            Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(Image_IDX - 1).Image
                        Case Else
                            ' An unknown Image_ID clears the icon rather than keeping the previous
                            ' one.
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                    End Select
            End Select
        End If
        Exit Sub

    End Sub
    '**********************************************************
    '　処理名：フォルダーボタン（クリック）押下時の処理
    '**********************************************************
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' A click, or PerformClick from Friend_Index_010_Control, runs the whole action in
        ' Friend_Index_Button_Click_Proc_Menu.
        Call Friend_Index_Button_Click_Proc_Menu()
        Return
    End Sub
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        '擬似ボタンの機能により正規の処理の扱いになる
        If dtIndex(pvIndex_Entry - 1).Status = "A" Or dtIndex(pvIndex_Entry - 1).Status = "H" Then
            Select Case dtIndex(pvIndex_Entry - 1).ID
                Case "F"
                    'フォルダの場合は新たにタブ処理を行う
                    dtDrop_Index_Status = "N"
                    dtDrop_Index_Mode = "P"
                    dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path  'パス
                    dtDrop_Index_Entry = 1
                    Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                    ' This early return is the only path that skips
                    ' Friend_Public_Sub_Index_Close_Reqest below.
                    Return

                Case "L"
                    '　ショートカットを実行する
                    '　処理名：ショートカットの実行処理
                    '　実行
                    Try
                        ' Process.Start with only a path opens it through the shell. History is
                        ' updated only if the start does not throw, and a failure shows the short
                        ' warning form 100 pixels right of this form.
                        System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                    Catch ex As Exception
                        dtShort_Mag_Top = Me.Top
                        dtShort_Msg_Left = Me.Left + 100
                        dtShort_Msg_Width = 350
                        dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                 "登録されたショートカットにアクセスできません。"
                        Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                    End Try
                    '　処理名：ファイル実行
                Case "D"
                    ' With Image_ID "P" the registered program in dtParg_Icon opens the file;
                    ' otherwise Explorer receives the path.
                    If dtIndex(pvIndex_Entry - 1).Image_ID = "P" Then
                        'Image_number
                        dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                        '　実行
                        Try
                            ' The file path is wrapped in double quotes so a path with spaces
                            ' reaches the program as one argument.
                            System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                 "登録されたファイルにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Else
                        Try
                            System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                 "登録されたファイルにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    End If
            End Select
        ElseIf dtIndex(pvIndex_Entry - 1).Status = "D" Then
            dtShort_Mag_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 100
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                 "削除されたショートカットです。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
        ' Runs after every branch except the folder branch, whether or not the start succeeded, so
        ' the owner is asked to close the index after a shortcut or file action or a warning.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    '**********************************************************
    '　処理名：フォルダーイメージボタン　クリック
    '　機能　：イメージ部をクリックした時の処理登録
    '**********************************************************
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim Folder_Entry As Integer
        ' Toggles between "C" and a single space; Friend_Image_SetUP tests only for "C", so any
        ' other value also counts as unchecked.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' Folder_Entry is 1-based, and the mark is copied to that dtFolder_Data_Dmy row so both
        ' tables stay in step.
        dtFolder_Data_Dmy(Folder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        ' Redraw is needed at once, because a checked entry shows a fixed ImageList icon in place
        ' of its own.
        Call Friend_Image_SetUP()

        Return
    End Sub
    '**********************************************************
    '　処理名：フォルダーイメージボタン　マウスイベント「ボタンダウン」
    '**********************************************************
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' A right-click on the icon part is handed to the main filer form; other buttons are
        ' ignored here.
        If e.Button = MouseButtons.Right Then Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        Return

    End Sub
    '**********************************************************
    '　処理名：フォルダーボタン　マウスイベント「ボタンダウン」
    '　機能　：右クリック時　インデックス右クリックメニュー処理
    '**********************************************************
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button opens the context menu; a left press goes on to the normal Click
        ' event.
        If e.Button = MouseButtons.Right Then Call Friend_Index_Button_MouseDown_Sub_Proc()

        Return

    End Sub
    ''' <summary>
    ''' Builds a menu for the entry's folder data row, stores the chosen request in
    ''' dtFile_Call_Reqest, then carries it out. Menu choice N matches dtLeft_Form_Menu(N - 1), so 0
    ''' and 1 (close) set no request.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim PSInfo As New System.Diagnostics.ProcessStartInfo()
        ' Cleared first, so an "L" entry, an unknown ID or a close choice falls through the second
        ' Select with no action.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The menu type comes from dtFolder_Data_Dmy, not from dtIndex's own ID, so both rows must
        ' point at the same item through Folder_Entry.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        'インデックスタイプ
        Select Case dtFile_Call_Index_ID
            Case "L"
                'LOOKです。　処理に戻る

            Case "P"
                ' The cooperation setting is read first because it decides the menu length below.
                Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Cooperation_Input()
                ' Eight items are offered when drCooperation_Entry is positive and seven
                ' otherwise, so the paste item in slot 7 falls inside the count only in the first
                ' case.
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
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                ' The modal menu form returns its choice in dtLeft_Form_Select and is placed 250
                ' pixels right of this form.
                Friend_Left_Menu_Form.ShowDialog()
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case 0
                        'Exit
                        'やめる
                    Case 1
                        'Exit
                        'やめる
                    Case 2
                        '新たなファイラーを開く
                        dtFile_Call_Reqest = "New Filer"
                    ' Choice 3 is the third item, opening the folder in Windows Explorer.
                    Case 3
                        dtFile_Call_Reqest = "Goto Filer"
                        'Windowsのファイラを開く
                    Case 4
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                        '削除処理
                    Case 5
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                        'コピー処理
                    Case 6

                        dtFile_Call_Reqest = "ReName"
                        '名称変更処理
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7

                        dtFile_Call_Reqest = "Cut"
                        '切り取り処理
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8
                        'Paste
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                        '貼り付け処理
                End Select
            Case "F"
                '右クリックメニュー
                dtLeft_Form_Req_Menu_Entry = 5

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                Select Case dtLeft_Form_Select
                    Case 0
                        'Exit
                        'やめる
                    Case 1
                        'Exit
                        'やめる

                    Case 2
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                        '削除処理
                    Case 3
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                        'コピー処理
                    Case 4
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                        '名称変更処理
                    Case 5
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                        '切り取り処理
                End Select
        End Select

        'コールリクエスト
        'コールリクエストテーブル設定が終了している
        'サブメニューからのリクエストに答える
        Select Case dtFile_Call_Reqest
            Case "SKIP"
                '何もしないで終了
            Case "New Filer"
                ' The folder path is saved to the registry before the new process starts, and the
                ' arguments "2 REG" are passed to it.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()

                PSInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                '実行するときに起動オプションを付ける
                PSInfo.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(PSInfo)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                 "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"

                Try
                    ' Explorer gets the dtIndex path, not the dtFolder_Data_Dmy path used by the
                    ' other requests.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                 "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"

                        '現在のインデックスボタンの位置をテーブルに書き込み
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Friend_Menu_ReName_Form.ShowDialog()
                        ' An empty name from the rename dialog cancels: the method returns before
                        ' the file-access dialog runs.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Return
                        End If
                    Case "Paste"
                        ' Paste targets the folder behind this entry.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                ' The file-access dialog carries out the request held in dtFile_Call_Reqest and
                ' reports the result in dtFile_IO_Status.
                Friend_File_Access_Form.ShowDialog()
                ' Only status "N" gives the information message; other results show nothing here.
                If dtFile_IO_Status = "N" Then
                    '処理正常終了
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & Chr(13) & Chr(10) &
                                 "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy and Cut end here; Delete, ReName and Paste reopen dtFolder_Call_Path in the
                ' main filer through the same drop call used for folder clicks, whatever the
                ' dialog's status.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                        'ファイルの処理終了後、　ファイルコピーの時処理終了
                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
        End Select
        Return
    End Sub

End Class
