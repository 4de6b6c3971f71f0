''' <summary>
''' Shows one floating index button for the record dtIndex(pvIndex_Entry - 1), taking its position,
''' caption, colours and icon from that shared record and acting on it when clicked. Outside code
''' drives the form through shared variables: it sets dtIndex_Form_009_Entry and
''' dtIndex_Form_009_Mode, then either loads the form or calls Friend_Index_009_Control. Both copy
''' those values into the two fields that every other method reads. Friend_Image_SetUP repaints the
''' buttons from the record and is rerun after any change to it. A left click opens or launches the
''' entry's path, a click on the image button toggles its check mark, and a right click opens a
''' file-operation menu whose choice is carried out through further modal forms.
''' </summary>
Public Class Friend_Index_009_Form
    ''' <summary>
    ''' 1-based number of the dtIndex record this form shows; every access subtracts 1 to index the
    ''' array, so 0 or a number past the array end throws.
    ''' </summary>
    Dim pvIndex_Entry As Integer        'カレントインデックスエントリー
    ''' <summary>
    ''' Single-letter command copied from dtIndex_Form_009_Mode; Load acts on C and O, and
    ''' Friend_Index_009_Control acts on O, S, R, P, G, E, T and Q.
    ''' </summary>
    Dim pvIndex_Mode As Char            'カレントインデックスモード

    Private Sub Friend_Index_009_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The request is copied out of the shared variables first, because the geometry, the image
        ' setup and the mode switch below all read these fields rather than the shared values.
        pvIndex_Entry = dtIndex_Form_009_Entry
        pvIndex_Mode = dtIndex_Form_009_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' The form takes the rectangle stored in its record, so the button appears exactly where
        ' the record places it.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Friend_of_Filer_Index_009(" & dtProgram_Process_ID & ")"
        '
        'インデックスボタンの設定
        Call Friend_Image_SetUP()
        ' Close mode narrows the window to a 24-pixel strip after the full width was applied. Both
        ' modes write their letter back into the record's Mode so other code sees the state. Any
        ' other letter keeps the full width and leaves the record's Mode as it was.
        Select Case pvIndex_Mode
            Case "C"                                        'Close Mode 
                Me.Width = 24                               'Hit Area
                dtIndex(pvIndex_Entry - 1).Mode = "C"       'Make Close Mode
            Case "O"                                        'Open Mode
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub
    ''' <summary>
    ''' Entry point for commands on a form that is already shown. The caller sets
    ''' dtIndex_Form_009_Entry and dtIndex_Form_009_Mode first; the form re-reads them, resets its
    ''' rectangle from the record and then carries out the command letter.
    ''' </summary>
    Public Sub Friend_Index_009_Control()

        pvIndex_Entry = dtIndex_Form_009_Entry
        pvIndex_Mode = dtIndex_Form_009_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Select Case pvIndex_Mode
            Case "O"
                ' The width was already set to this value just above; open mode also marks the
                ' record as O.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' Select mode only recolours the main button with the selection colours; mode R or any
            ' later Friend_Image_SetUP call restores the status colours.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' Redraw reapplies fonts, caption, colours and icon from the record, for use after the
            ' record has changed.
            Case "R"
                Call Friend_Image_SetUP()
            ' Simulates a click on the image button, which toggles the entry's check mark through
            ' Friend_Index_Image_Button_Click.
            Case "P"
                Friend_Index_Image_Button.PerformClick()
            ' Opens the same right-click menu that a right mouse press on the main button opens.
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            ' The record is marked open first, then a left click is simulated, so the entry's path
            ' is handled by Friend_Index_Button_Click_Proc_Menu.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' Closes the form and then disposes it; nothing may use this instance afterwards.
            Case "T"
                Me.Close()
                MyBase.Dispose()
            ' Q is accepted and does nothing beyond the repositioning above.
            Case "Q"
          End Select

    End Sub

    ''' <summary>
    ''' Repaints both buttons from the record. Fonts are set from the option setting every time. The
    ''' caption, colours and icon are set only for status H, A or D; for any other status the
    ''' buttons keep what they showed before.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim Wrk_Image_Number As Integer
        Dim tmpIndex_Button_Font As Font = Friend_Index_Button.Font
        Dim tmpIndex_Image_Button_Font As Font = Friend_Index_Image_Button.Font
        ' The main button's font size comes from option 25: 0 gives 9 pt, 1 gives 9.5 pt and 2
        ' gives 10 pt, all bold.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(tmpIndex_Button_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(tmpIndex_Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(tmpIndex_Button_Font.FontFamily, 10, FontStyle.Bold)
            ' An out-of-range setting such as 5 is reset to 0 in the shared option and gets the 9
            ' pt font, so later calls take case 0.
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(tmpIndex_Button_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(tmpIndex_Image_Button_Font.FontFamily, 7.25)
        ' An old font is disposed only when it is neither the form's font nor the button's current
        ' font. A control without its own font can share the form's Font object, and disposing
        ' that would affect the form.
        If tmpIndex_Button_Font IsNot Me.Font AndAlso tmpIndex_Button_Font IsNot Friend_Index_Button.Font Then tmpIndex_Button_Font.Dispose()
        If tmpIndex_Image_Button_Font IsNot Me.Font AndAlso tmpIndex_Image_Button_Font IsNot Friend_Index_Image_Button.Font Then tmpIndex_Image_Button_Font.Dispose()

        '
        '　インデックスボタンは削除又は非表示ですか
        Select Case dtIndex(pvIndex_Entry - 1).Status
            ' H, A and D are the only statuses that get a caption, colours and an icon here.
            Case "H", "A", "D"
                '
                'インデックスボタンのタイトルセット
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    ' The caption lines depend on the index type. F shows Button_01 alone. S adds
                    ' Button_02, then Button_04 when Fuka_Line is Y. M and L add Button_02, then
                    ' Button_03 when Comment_Line is Y, then Button_04 when Fuka_Line is Y. For
                    ' example, type M with both flags Y gives four lines (01, 02, 03, 04); with
                    ' Comment_Line N it gives 01, 02, 04.
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                    dtIndex(pvIndex_Entry - 1).Button_04
                            Case "N"
                        End Select
                    Case "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                    dtIndex(pvIndex_Entry - 1).Button_03
                            Case "N"
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                    dtIndex(pvIndex_Entry - 1).Button_04
                            Case "N"
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                    dtIndex(pvIndex_Entry - 1).Button_03
                            Case "N"
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                    dtIndex(pvIndex_Entry - 1).Button_04
                            Case "N"
                        End Select
                End Select
                '
                'インデックスボタンのカラーセット
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    ' Colour by status: H uses the hold colours, D uses the delete colours, and A
                    ' depends on Color_Mode.
                    Case "H"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "A"
                        ' For A, Color_Mode N picks the palette by ID: F gives folder colours, L
                        ' gives shortcut colours and any other ID gives file colours. S uses the
                        ' record's own stored colours, and any other Color_Mode keeps the current
                        ' colours.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(pvIndex_Entry - 1).ID
                                    Case "F"
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "L"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                ' The stored components are passed in A, R, G, B order;
                                ' Color.FromArgb throws ArgumentException if any of them lies
                                ' outside 0 to 255.
                                Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                                                           dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                                                           dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                                                           dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                                Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                                                           dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                                                           dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                                                           dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                        End Select
                    Case "D"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                    Case Else
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                End Select
                ' Image_Number is 1-based into whichever icon table Image_ID selects below.
                Wrk_Image_Number = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Icon priority: a checked entry shows image 9 of the main form's image list
                ' whatever its status, a deleted entry shows image 7, and only otherwise is the
                ' entry's own icon used.
                If dtIndex(pvIndex_Entry - 1).Check = "C" Then
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                Else
                    If dtIndex(pvIndex_Entry - 1).Status = "D" Then
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                    Else
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "A"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(Wrk_Image_Number - 1).Image
                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(Wrk_Image_Number - 1).Image
                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = dtImage(Wrk_Image_Number - 1).Image
                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(Wrk_Image_Number - 1).Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                    End If
                End If
            ' Statuses other than H, A and D leave the caption, colours and icon as they were.
            Case Else
        End Select

    End Sub
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Carries out a left click. The record's Status and ID decide whether to show a message, hand
    ''' a folder to the main filer or start an external process. Every path except the folder case
    ''' ends by asking the main filer to close its index.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        ' A deleted entry (D) only shows a short warning placed 100 pixels to the right of this
        ' form. H and A entries are handled by ID, and other statuses do nothing before the close
        ' request.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    ' Folder entry: the request reaches the main filer through the dtDrop_Index_*
                    ' variables. All four must be set before its drag-and-drop routine is called;
                    ' here they make a new request for pool entry 1 with the entry's path.
                    Case "F"
                        dtDrop_Index_Status = "N"                               'ドラッグ・アンド・ドロップ命令　N:新規
                        dtDrop_Index_Mode = "P"                                 'ドラッグ・アンド・ドロップ命令　P:　プール
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path     'ドラッグ・アンド・ドロップパス設定
                        dtDrop_Index_Entry = 1                                  'ドラッグ・アンド・ドロップエントリー設定
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()           'インデックスドラッグアンドドロップサブプロセス
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Exit Sub skips the close request at the end, so the index stays open
                        ' after a folder is handed over; every other path reaches it.
                        Exit Sub
                    Case "L"
                        Try
                            ' Shortcut entry: the path is started directly. History is updated
                            ' only when Process.Start does not throw, because an exception jumps
                            ' straight to the warning.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)           '登録されているショートカットが正しいか
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The program stored at that icon's Path is started with the
                                    ' file path as its argument. The path is wrapped in double
                                    ' quotes so that a path containing spaces arrives as one
                                    ' argument. dtParg_Icon_Entry is left holding the icon number.
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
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
                                    ' Any other file entry is passed to Explorer with the path as
                                    ' its argument; history is again updated only when the start
                                    ' succeeds.
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)          'エクスプローラを呼び出す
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
                    ' IDs other than F, L and D do nothing here but still reach the close request.
                    Case Else
                End Select
        End Select
        ' Runs after the warning, a launch or a failed launch alike.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()                              'Filer画面のインデックスを閉じる
    End Sub
    ''' <summary>
    ''' Toggles the entry's check between C and a space and copies the new value to the folder-data
    ''' row that the entry points to. It then repaints, so image 9 appears or disappears.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Dim Wrk_Index_Folder_Entry As Integer

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        '
        '　Folderドラッグ時のチェックデータ補正
        '
        Wrk_Index_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' Folder_Entry is 1-based into dtFolder_Data_Dmy; keeping that row in step means a later
        ' folder drag sees the same check state as this button.
        dtFolder_Data_Dmy(Wrk_Index_Folder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' Only the right button does anything here; it hands over to the main filer form's own
    ''' routine.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub
    ''' <summary>
    ''' A right press on the main button opens the file-operation menu; mode G in
    ''' Friend_Index_009_Control reaches the same routine.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If

    End Sub
    ''' <summary>
    ''' Builds a menu for the entry's folder-data row and shows it modally. The choice is turned
    ''' into a request word in dtFile_Call_Reqest, and the second Select below carries that request
    ''' out.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim pi As New ProcessStartInfo

        ' Cleared first, so a choice that sets nothing leaves an empty request, which matches no
        ' case in the final Select.
        dtFile_Call_Reqest = ""
        '
        ' アクセス情報の転記
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The menu kind comes from the folder-data row's ID, not from the index record's ID.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        '
        'メニューサブフォームメニュー項目編集
        Select Case dtFile_Call_Index_ID
            Case "P"
                '
                ' サブメニュー起動用のレジストリー情報更新()から情報を取得
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' Item count passed to the menu form: 8 when the registry read reports a positive
                ' cooperation entry, otherwise 7, one fewer than the eight labels filled below.
                Select Case drCooperation_Entry
                    Case Is > 0
                        dtLeft_Form_Req_Menu_Entry = 8
                    Case Else
                        dtLeft_Form_Req_Menu_Entry = 7
                End Select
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
                ' ShowDialog blocks until the menu closes; the menu form leaves its choice in
                ' dtLeft_Form_Select.
                Friend_Left_Menu_Form.ShowDialog()
                ' Set after the menu closes and before the choice is read, so choosing 0 or 1
                ' leaves Skip, which the request Select ignores.
                dtFile_Call_Reqest = "Skip"
                ' The case numbers run one above the label indexes: 2 matches dtLeft_Form_Menu(1)
                ' and 8 matches dtLeft_Form_Menu(7). The Msg text is used later in the
                ' confirmation message.
                Select Case dtLeft_Form_Select
                    Case 0, 1                                                                                 '本サブメニューを閉じる
                    Case 2                                                                          '新たなファィラーで開く
                        dtFile_Call_Reqest = "New Filer"
                    Case 3                                                                          'Windowsのファイラーで開く
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4                                                                          'ファイルの削除
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5                                                                          'ファイルのコピー
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6                                                                          'ファイルのリネーム
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7                                                                          'ファイルの切り取り
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8                                                                          'ファイル、フォルダの貼り付け
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select
            ' F rows get a five-label file menu without the new-filer, Explorer and paste items.
            ' Choice numbers are again one above the label index, so 2 means delete and 5 means
            ' cut.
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
                ' Choices 0 and 1 leave the empty request set at the start.
                Select Case dtLeft_Form_Select
                    Case 0, 1                                                                                 '本サブメニューを閉じる
                    Case 2                                                                          'ファイルの削除
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3                                                                          'ファイルのコピー
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4                                                                          'ファイルのリネーム
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5                                                                          'ファイルの切り取り
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                End Select
        End Select
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder reaches the new instance through the registry: it is stored in
                ' dtOption_Folder_02 and saved before the program is started with the arguments 2
                ' REG.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                pi.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"                               '実行ファイル名に入れる
                pi.Arguments = "2 REG"                                                                  '引数を指定する()
                Try
                    Process.Start(pi)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    ' Uses the index record's path, whereas New Filer uses the folder-data row's
                    ' path.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)          'エクスプローラを呼び出す
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    ' Rename first asks for the new name in a dialog placed over the index
                    ' button's rectangle. An empty name cancels with SKIP and jumps to the end, so
                    ' the file-access form is never shown.
                    Case "ReName"
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            GoTo File_IO_Reqest_Skip
                        End If
                    Case "Paste"
                        ' Paste targets the folder of this entry's folder-data row.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                ' The file-access form carries out dtFile_Call_Reqest modally and reports the
                ' outcome in dtFile_IO_Status.
                Friend_File_Access_Form.ShowDialog()
                ' Only status N produces the confirmation message; other statuses show nothing
                ' here.
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy and Cut end here. Delete, ReName and Paste send dtFolder_Call_Path to the
                ' main filer again as a new pool request for entry 1, set up the same way as a
                ' folder click.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N"                               'ドラッグ・アンド・ドロップ命令　N:新規
                        dtDrop_Index_Mode = "P"                                 'ドラッグ・アンド・ドロップ命令　P:　プール
                        dtDrop_Index_Path = dtFolder_Call_Path                  'ドラッグ・アンド・ドロップパス設定
                        dtDrop_Index_Entry = 1                                  'ドラッグ・アンド・ドロップエントリー設定
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()           'インデックスドラッグアンドドロップサブプロセス
                End Select
        End Select
' Target of the rename-cancel jump; reaching it ends the method.
File_IO_Reqest_Skip:
    End Sub

End Class
