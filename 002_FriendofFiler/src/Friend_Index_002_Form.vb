''' <summary>
''' Shows one index entry from the shared dtIndex table as a small colored form with a text button
''' and an image button. The form reads its 1-based entry number and mode from the globals
''' dtIndex_Form_002_Entry and dtIndex_Form_002_Mode, on Load and on each Friend_Index_002_Control
''' call, so the caller must set both first. Friend_Image_SetUP builds the button's fonts, text,
''' colors and icon from that entry and is rerun whenever the entry changes. A left click opens the
''' folder, shortcut or file and then asks the main filer form to close the index. A right click
''' opens a file or folder menu whose request is carried out through the shared file access and
''' rename dialogs.
''' </summary>
Public Class Friend_Index_002_Form
#Region "インデックスコントロール変数定義"
    ''' <summary>
    ''' 1-based position of this form's entry in dtIndex, so every lookup reads
    ''' dtIndex(pvIndex_Entry - 1); for example, entry 3 reads dtIndex(2).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command copied from dtIndex_Form_002_Mode; Load handles "C" and "O", and
    ''' Friend_Index_002_Control handles the other letters.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' Keeps the button font made by the last Friend_Image_SetUP call, so the next call can dispose
    ''' it once a new font has replaced it.
    ''' </summary>
    Private pvButton_Font As Font
    Private pvImage_Font As Font

#End Region

#Region "起動時INDEXサイズ設定"
    ''' <summary>
    ''' Takes position and size from the stored entry with no offset, then builds the buttons before
    ''' the mode can narrow the form.
    ''' </summary>
    Private Sub Friend_Index_002_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '　グローバル変数のローカルな退避と設定
        pvIndex_Entry = dtIndex_Form_002_Entry
        pvIndex_Mode = dtIndex_Form_002_Mode

        'インデックスデータのフォーム実体への配置
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Each of these lines reads through pvIndex_Entry, so the global entry must be 1 or more
        ' and within dtIndex.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top 'データへの設定はオフセット無し
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' 表題設定
        Me.Text = "Friend_of_Filer_Index_002(" & dtProgram_Process_ID & ")"

        'インデックスのイメージボタンをセット
        Call Friend_Image_SetUP()

        ' 表示モードの場合の表示モードの設定
        Select Case pvIndex_Mode
            ' Close mode shrinks the form to a 24-pixel strip but leaves dtIndex Width unchanged,
            ' so a later "O" command can restore the full width from the data.
            Case "C" 'Closeモード(Close モード)
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C" '正式なモードの設定

                Exit Select
            Case "O" 'Openモード
                dtIndex(pvIndex_Entry - 1).Mode = "O" '正式なモードの設定
                Exit Select
        End Select

    End Sub
#End Region

#Region "インデックスコントロール"
    ''' <summary>
    ''' Called from outside after the caller sets the two globals; it always re-applies the stored
    ''' position and size first, then acts on the mode letter.
    ''' </summary>
    Public Sub Friend_Index_002_Control()
        '　グローバル変数のローカルな退避と設定
        pvIndex_Entry = dtIndex_Form_002_Entry
        pvIndex_Mode = dtIndex_Form_002_Mode

        'インデックスデータのフォーム実体への配置
        Me.Top = dtIndex(pvIndex_Entry - 1).Top 'データへの設定はオフセット無し
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        'インデックス操作の設定
        ' 表示モードの場合の表示モードの設定
        Select Case pvIndex_Mode
            ' Restores the width stored in the entry, undoing the 24-pixel width set by close mode
            ' on Load.
            Case "O" 'Openモード
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O" '正式なモードの設定
            ' Only recolors the text button with the select colors; the entry's own colors come
            ' back the next time Friend_Image_SetUP runs.
            Case "S" 'Selectモード(　Select　モード)
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' Rebuilds text, colors and icon after the caller has changed the dtIndex entry.
            Case "R" '再セット
                Call Friend_Image_SetUP()
            ' Acts as if the image button were clicked, so the check mark is toggled.
            Case "P" 'イメージボタンの起動
                Friend_Index_Image_Button.PerformClick()
            ' Runs the right-click menu without a mouse event.
            Case "G" 'ボタンの起動(右クリックで実行)
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            ' Sets the entry to open mode and then acts as if the text button were clicked, so the
            ' entry is launched and the index close request is issued.
            Case "E" 'インデックスの消去(オープンモードにセット)
                dtIndex(pvIndex_Entry - 1).Mode = "O" '正式なモードの設定
                Friend_Index_Button.PerformClick()
            ' After Dispose this form object can no longer be shown, so a new form is needed for
            ' further display.
            Case "T" 'フォームクローズ
                Me.Close()
                Me.Dispose()
            ' Does nothing beyond the position and size update above.
            Case "Q" 'フォームリターン

        End Select

    End Sub
#End Region

#Region "Index_Panel作成"
    ''' <summary>
    ''' Rebuilds fonts on every call, but text, colors and icon only when the entry's Status is "A",
    ''' "D" or "H"; any other status jumps to Color_Skip and leaves them as they were.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim wkImage_Number As Integer

        'イメージの作成
        Dim wk_Org_Button_Font As Font = Friend_Index_Button.Font
        Dim wk_Org_Image_Font As Font = Friend_Index_Image_Button.Font
        ' フォーム文字ポイント
        Select Case dtOption_Select_25
            ' Option values 0, 1 and 2 give 9, 9.5 and 10 point bold; any other value is written
            ' back to the global as 0 and gets 9 point.
            Case 0 '標準の文字ポイント
                Friend_Index_Button.Font = New Font(wk_Org_Button_Font.FontFamily, 9, FontStyle.Bold)
            Case 1 '0.5加算の文字ポイント
                Friend_Index_Button.Font = New Font(wk_Org_Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2 '1.0加算の文字ポイント
                Friend_Index_Button.Font = New Font(wk_Org_Button_Font.FontFamily, 10, FontStyle.Bold)
            Case Else '標準の文字ポイント
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(wk_Org_Button_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(wk_Org_Image_Font.FontFamily, 7.25)
        ' Disposes the font from the previous call only when the button no longer holds it, so the
        ' font in use is never disposed.
        If pvButton_Font IsNot Nothing AndAlso pvButton_Font IsNot Friend_Index_Button.Font Then pvButton_Font.Dispose()
        If pvImage_Font IsNot Nothing AndAlso pvImage_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()
        pvButton_Font = Friend_Index_Button.Font
        pvImage_Font = Friend_Index_Image_Button.Font

        ' カラーの設定
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A" '表示の場合
            Case "D" '削除の場合
            Case "H" 'ホールドの場合
            Case Else
                GoTo Color_Skip
        End Select
        ' Text lines are joined with CR-LF. Type "F" shows Button_01 alone. "S" adds Button_02
        ' and, when Fuka_Line is "Y", Button_04. "M" and "L" add Button_02, then Button_03 when
        ' Comment_Line is "Y", then Button_04 when Fuka_Line is "Y". For example, an "L" entry
        ' with both flags "Y" shows four lines. Any other type keeps the previous text.
        Select Case dtIndex(pvIndex_Entry - 1).Index_Type
            Case "F" 'Fullタイプ
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
            Case "S" 'Shortタイプ
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                ' 区切り線の設定
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "N"
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                End Select

            Case "M" 'Multyタイプ
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "N"
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                End Select
                ' 区切り線の設定
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "N"
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                End Select

            Case "L" 'Listタイプ
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                ' コメントの設定
                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "N"
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                End Select
                ' 区切り線の設定
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "N"
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                End Select
            Case Else
        End Select

        ' Displayed entries use either the standard colors for their ID or their own stored ARGB
        ' values. Held and deleted entries use the hold and delete option colors.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A" '表示モード
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "N" '標準カラー
                        Select Case dtIndex(pvIndex_Entry - 1).ID
                            Case "F" 'Folder
                                Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                            Case "L" 'ShortCat
                                Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else 'File
                                Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select
                    Case "S" 'ユーザーカラー
                        ' Color.FromArgb throws if any stored component is outside 0 to 255.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select
            Case "H" 'ホールドの場合
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
            Case "D" '削除の場合
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

            Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select

        ' Image_Number is 1-based in whichever icon table Image_ID selects, so it is reduced by
        ' one below.
        wkImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number
        ' The icon is chosen in priority order: a checked entry shows image 9 of the main form's
        ' list, then a deleted entry shows image 7, and only after that is the entry's own icon
        ' used.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C" 'チェックマークの設定
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
            Case Else '通常のチェック解除
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D" '削除
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                    Case Else '通常のチェック解除
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            ' ボタン用イメージに取り替え
                            Case "A" ' Alphabetic Red Alfa Bet
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkImage_Number - 1).Image
                            Case "F" 'FolderIcon
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wkImage_Number - 1).Image
                            Case "I" 'Image Node
                                Friend_Index_Image_Button.BackgroundImage = dtImage(wkImage_Number - 1).Image
                            Case "P" 'ProGram Arg'
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wkImage_Number - 1).Image
                            Case Else 'イメージ無し
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
Color_Skip:

    End Sub

#End Region

#Region "Indexクリック操作処理"
    ''' <summary>
    ''' A left click on the text button launches the entry through the menu routine.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub
    '------------------------------------------------
    '　ボタンクリック処理
    '　内容：ファイルなどの起動
    '------------------------------------------------
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A" '表示モード
            Case "D" '削除モード
                GoTo Delete_Msg
            Case "H" 'ホールドの場合
            Case Else
                GoTo Close_Reqest
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).ID
            ' Opens the folder by filling the dtDrop_Index globals and calling the main form's
            ' drag-drop routine, then records the path in history. It returns before the close
            ' request at Close_Reqest.
            Case "F" 'Folder
                '最小化リクエストの作成
                dtDrop_Index_Status = "N"
                dtDrop_Index_Mode = "P"
                dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                dtDrop_Index_Entry = 1
                Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                '履歴の更新
                dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                Call Friend_Module_History_Data_Update()
                Exit Sub
            Case "L" 'ShortCat
                Try
                    ' Opens the path through the shell. History is updated only if the start
                    ' succeeds, and a failure shows a warning next to the form instead.
                    System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                    Call Friend_Module_History_Data_Update()
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "D" '引数付きファィルの起動：iconへのリンク
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                    ' Runs the program stored in dtParg_Icon at the entry's 1-based Image_Number,
                    ' passing the index path in double quotes so a path with spaces stays one
                    ' argument.
                    Case "P"
                        dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                        Try
                            System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case Else
                        Try
                            ' Entries without a program icon are opened by passing their path to
                            ' Explorer.
                            System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                End Select

            Case Else

        End Select
        ' After a launch, or for an ID with no action, skips the deleted message and goes only to
        ' the close request.
        GoTo Close_Reqest

' A deleted entry shows this message and then falls through into the close request below.
Delete_Msg:
        '削除されたインデックスのメッセージ
        dtShort_Mag_Top = Me.Top
        dtShort_Msg_Left = Me.Left + 100
        dtShort_Msg_Width = 300
        dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()

Close_Reqest:
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
#End Region

#Region "チェック宣言設定"
    ''' <summary>
    ''' Toggles the check flag between "C" and a single space. It copies the flag into
    ''' dtFolder_Data_Dmy at the entry's 1-based Folder_Entry, then redraws so the check-mark icon
    ''' appears or disappears.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim wkFolder_Entry As Integer
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        wkFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(wkFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()

    End Sub
    '-----------------------------------------------
    '　イメージボタンクリックでのマウス操作のサブルーチン化
    '-----------------------------------------------
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        ' A right click on the image button is passed to the main form's routine; a left click is
        ' handled by the Click event above.
        If (e.Button = System.Windows.Forms.MouseButtons.Right) Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If (e.Button = System.Windows.Forms.MouseButtons.Right) Then
            '右クリックが押されている場合
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Records the folder entry, its ID and file name in the dtFile_Call globals for the dialogs.
    ''' It then shows a menu based on that ID, maps the choice to a request word and carries out the
    ''' request.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim pi As New System.Diagnostics.ProcessStartInfo

        'ＩＤの記録
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID

        ' リネーム用のファイル情報の記録
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        ' Each menu-select value in the cases below is one more than the array index of its label;
        ' for example, select 2 is paired with the item in dtLeft_Form_Menu(1), and select 1 (the
        ' close item) has no case.
        Select Case dtFile_Call_Index_ID
            Case "F"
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
                    Case 2
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                End Select
            Case "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' The menu count is 8 only when a cooperation entry was read, so the paste item in
                ' dtLeft_Form_Menu(7) is counted only then.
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
                Friend_Left_Menu_Form.ShowDialog()
                ' "Skip" is set before the choice is read, so closing the menu or choosing an
                ' unmatched item leads to Case Else below.
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case 2
                        dtFile_Call_Reqest = "New Filer"
                    Case 3
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select
            Case Else
        End Select

        Select Case dtFile_Call_Reqest
            Case "New Filer" '新規ファィラーの起動
                ' Saves the folder path through the registry routine and then starts a second copy
                ' of the program from the home directory with the arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                pi.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pi.Arguments = "2 REG" '起動オプションを設定する
                Try
                    System.Diagnostics.Process.Start(pi)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer" '既存のファィラーの起動
                Try
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste" 'ファイルの削除、複写
                ' A rename first asks for the new name, passing this index's position and size to
                ' the rename dialog. An empty name stops the request before the file access dialog
                ' opens.
                If dtFile_Call_Reqest = "ReName" Then
                    dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                    dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                    dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                    dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                    Friend_Menu_ReName_Form.ShowDialog()

                    '新しいファイル名が空の場合、処理中止
                    If dtFile_ReName_File_Name = "" Then
                        dtFile_Call_Reqest = "SKIP"
                        Exit Sub
                    End If

                End If
                ' Paste uses the entry's folder path as the target directory.
                If dtFile_Call_Reqest = "Paste" Then
                    dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End If
                Friend_File_Access_Form.ShowDialog()
                ' Status "N" from the file access dialog shows the success message; any other
                ' status shows nothing here.
                If dtFile_IO_Status = "N" Then ' ファイルアクセス成功の場合

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf &
                        "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If

                ' Cut and Copy leave the index open. Delete, ReName and Paste send a close request
                ' through the drag-drop routine with dtFolder_Call_Path.
                If dtFile_Call_Reqest = "Cut" Or dtFile_Call_Reqest = "Copy" Or dtFile_Call_Reqest = "SKIP" Then
                    Exit Sub
                Else
                    'クローズリクエストの作成
                    dtDrop_Index_Status = "N"
                    dtDrop_Index_Mode = "P"
                    dtDrop_Index_Path = dtFolder_Call_Path
                    dtDrop_Index_Entry = 1
                    Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End If
            Case Else

        End Select

    End Sub
#End Region

End Class
