' Edits a shared table, dtExe_Prog, that pairs file extensions with the programs that open them.
' The table's live length is dtExe_Prog_Last_Entry and its capacity is dtExe_Prog_Max_Entry. The
' list box mirrors the table row for row and adds one trailing add row: list index i stands for
' entry i+1, stored at dtExe_Prog(i). Selecting a row stores that entry number in
' dtExe_Prog_Select_Entry, and the Up, Down, Hold, Update and Delete handlers act on it; each edit
' changes the table and then rebuilds the list through Friend_Menu_Exe_ListBox_Make. The drive,
' directory and file lists fill the path box and icon preview that Add and Update check, and the
' close button runs the module save routines before closing. Hover events arm a timer whose tick
' shows a positioned help message only once the pointer stays still.
Imports System.IO

Public Class Friend_Menu_Exe_Icon_Form
    Dim ptPonit_Start As System.Drawing.Point          ' メニューフォームポイント
    Dim ptPonit_Mouse As System.Drawing.Point          ' マウスポイント
    Dim ptPonit_Top As Integer                         ' ポイントTOP
    Dim ptPonit_Left As Integer                        ' ポイントLEFT

    ''' <summary>
    ''' Restores the saved window position and colours, fills the list and clears the editing
    ''' fields. The selection is set last so that its change event can fill the editor from rows
    ''' that already exist.
    ''' </summary>
    Private Sub Friend_Menu_Exe_Icon_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' オプションモジュールデータをもとにフォームの位置記録
        Me.Top = dtOption_Form_Top
        Me.Left = dtOption_Form_Left

        ' ウィンドウを最前表示
        Me.TopMost = True

        ' オプションデータの色情報を反映
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font
        Friend_Manu_List_GroupBox.BackColor = Color.Black

        ' 拡張ソフト設定ボタンが押されたときの実行情報をリストボックスに反映
        Call Friend_Menu_Exe_ListBox_Make()

        dtExe_Prog_Select_Entry = 0             ' 選択リストボックスの初期化

        Friend_Menu_Exe_Msg_Label.Text = ""     ' メッセージラベル初期化
        Friend_Menu_Exe_Operand_TextBox.Text = ""     ' 引数TextBox初期化

        Friend_Menu_Exe_Path_CheckBox.Checked = False    ' 引数にPathを追加OPT初期化


        ' Setting the index raises SelectedIndexChanged, which overwrites the zero just stored in
        ' dtExe_Prog_Select_Entry with 1. It also fills the editor from the first row, or from the
        ' add row when the table is empty, because 1 is then above dtExe_Prog_Last_Entry.
        Friend_Menu_Exe_ListBox.SelectedIndex = 0   ' リストボックスの選択行を初期化


        ' Gives a point 10 pixels right of and 5 below the list box's top-left corner, found by
        ' adding the group box and list box offsets to the form's screen position. Title bar and
        ' border sizes are not counted, so the point is approximate.
        ptPonit_Start = New System.Drawing.Point(Me.Left, Me.Top)                      ' メニューのポイント記録
        ptPonit_Mouse = New System.Drawing.Point((ptPonit_Start.X + Friend_Manu_List_GroupBox.Left + Friend_Menu_Exe_ListBox.Left + 10),
                                                 (ptPonit_Start.Y + Friend_Manu_List_GroupBox.Top + Friend_Menu_Exe_ListBox.Top + 5))

    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch so that row i always shows entry i+1; BeginUpdate and
    ''' EndUpdate hold off repainting while the items are replaced. Each row starts with the Entry
    ''' number, then the status tag, extension and program file name. Example: with the first entry
    ''' active as *.txt with notepad.exe and the second deleted, the rows read "1
    ''' *.txt,notepad.exe", then "2 Delete", then the add row numbered 3.
    ''' </summary>
    Private Sub Friend_Menu_Exe_ListBox_Make()

        ' ************************************************************
        ' プログラムモジュールデータをもとにリストボックスに反映
        ' ************************************************************

        Friend_Menu_Exe_ListBox.BeginUpdate()               ' リストボックス更新開始

        ' Clearing also drops the current selection, so the Up, Down and Hold handlers set
        ' SelectedIndex again after calling this.
        Friend_Menu_Exe_ListBox.Items.Clear()               ' リストボックスクリア

        For dtExe_Prog_Entry = 1 To dtExe_Prog_Last_Entry ' データ数分処理

            ' The table is zero-based while entry numbers start at 1, hence the -1 on every index.
            Select Case dtExe_Prog(dtExe_Prog_Entry - 1).Status
                Case "D"c
                    Friend_Menu_Exe_ListBox.Items.Add(dtExe_Prog(dtExe_Prog_Entry - 1).Entry & " Delete")
                Case "H"c
                    Friend_Menu_Exe_ListBox.Items.Add(dtExe_Prog(dtExe_Prog_Entry - 1).Entry & " Hold " &
                        dtExe_Prog(dtExe_Prog_Entry - 1).Kaku & "," & dtExe_Prog(dtExe_Prog_Entry - 1).Exe_Prog)
                Case Else
                    Friend_Menu_Exe_ListBox.Items.Add(dtExe_Prog(dtExe_Prog_Entry - 1).Entry & " " &
                        dtExe_Prog(dtExe_Prog_Entry - 1).Kaku & "," & dtExe_Prog(dtExe_Prog_Entry - 1).Exe_Prog)
            End Select

        Next dtExe_Prog_Entry

        ' Appends the add row, numbered one past the last entry. Selecting it is how the user
        ' reaches Add mode, because the selection handler treats any number above
        ' dtExe_Prog_Last_Entry as this row.
        Friend_Menu_Exe_ListBox.Items.Add((dtExe_Prog_Last_Entry + 1) & " " & "*.xxx" &
                    dtExe_Prog(dtExe_Prog_Entry - 1).Kaku & "," & "追加アプリケーション")

        Friend_Menu_Exe_ListBox.EndUpdate()

    End Sub

    ''' <summary>
    ''' Runs the three module routines in a fixed order: update program icons, copy the parameter
    ''' file, then save parameters. They run before the window closes, so they see the table as this
    ''' form left it.
    ''' </summary>
    Private Sub Friend_Menu_Exe_Term_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Term_Button.Click

        Call Friend_Module_Program_Icon_Update()

        Call Friend_Module_Icon_Param_File_Copy()

        Call Friend_Module_Icon_Param_Save()

        ' フォームを閉じる
        Me.Close()

        ' フォームのリソースを開放する
        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Shared by the icon button and the form background, so either one can drag the window. The
    ''' press position goes into the shared dtMousePoint, in the sender's own client coordinates.
    ''' </summary>
    Private Sub Friend_Menu_Exe_Icon_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Menu_Exe_Icon_Button.MouseDown, MyBase.MouseDown

        ' The And mask detects the left button even when other buttons are held at the same time.
        If (e.Button And System.Windows.Forms.MouseButtons.Left) = System.Windows.Forms.MouseButtons.Left Then

            dtMousePoint = New Point(e.X, e.Y)       ' ドラッグ開始時のマウスカーソルの位置

        End If

    End Sub

    ''' <summary>
    ''' The sender moves with the form, so e.X stays relative to it, and e.X - dtMousePoint.X is how
    ''' far the pointer has drifted from the grab point. Example: grabbed at (20,10) with the
    ''' pointer now at (25,12), the form moves 5 right and 2 down, and the grab point is back under
    ''' the cursor.
    ''' </summary>
    Private Sub Friend_Menu_Exe_Icon_Button_MouseMove(sender As Object, e As MouseEventArgs) Handles Friend_Menu_Exe_Icon_Button.MouseMove, MyBase.MouseMove

        If (e.Button And System.Windows.Forms.MouseButtons.Left) = System.Windows.Forms.MouseButtons.Left Then

            Me.Left += (e.X - dtMousePoint.X)            ' マウスが動いた場合、 マウスカーソルが移動した分だけフォームを移動させる
            Me.Top += (e.Y - dtMousePoint.Y)

        End If
    End Sub

    ''' <summary>
    ''' Checking fills the arguments box with %1 wrapped in double quotes; unchecking empties the
    ''' box and discards anything typed there. The text reaches the table only when Add or Update
    ''' succeeds.
    ''' </summary>
    Private Sub Friend_Menu_Exe_Path_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Path_CheckBox.CheckedChanged


        Select Case Friend_Menu_Exe_Path_CheckBox.Checked

            Case True

                Friend_Menu_Exe_Operand_TextBox.Text = """%1"""

            Case False

                Friend_Menu_Exe_Operand_TextBox.Text = ""

        End Select

    End Sub

    ''' <summary>
    ''' Maps the selected row to an entry number (row index + 1) and sets the editor fields and
    ''' button states from it. The number stored here is what the Up, Down, Hold, Update and Delete
    ''' handlers act on.
    ''' </summary>
    Private Sub Friend_Menu_Exe_ListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_ListBox.SelectedIndexChanged

        dtExe_Prog_Select_Entry = Friend_Menu_Exe_ListBox.SelectedIndex + 1

        ' A number past the last entry means the add row: only Add is enabled, the fields get
        ' placeholder text and the preview is cleared. Example: with 3 entries, row index 3 gives
        ' 4, which is above 3.
        If dtExe_Prog_Select_Entry > dtExe_Prog_Last_Entry Then
            Friend_Menu_Exe_Msg_Label.Text = "*I 追加する情報を入力してください。"
            Friend_Menu_Exe_Add_Button.Enabled = True
            Friend_Menu_Exe_Update_Button.Enabled = False
            Friend_Menu_Exe_Delete_Button.Enabled = False
            Friend_Menu_Exe_Kaku_TextBox.Text = "*.???"
            Friend_Menu_Exe_Path_TextBox.Text = "起動アプリケーションを選択して下さい。"
            Friend_Menu_Exe_Image_PictureBox.Image = Nothing
            Exit Sub
        End If

        ' For a real entry, its extension, path and image are copied into the editor. A deleted
        ' entry disables Delete because it is already marked; held and active entries enable all
        ' three buttons. Update stays enabled for a deleted entry, and a successful Update makes
        ' it active again.
        If dtExe_Prog_Select_Entry <= dtExe_Prog_Last_Entry Then

            Select Case dtExe_Prog(dtExe_Prog_Select_Entry - 1).Status

                Case "D"c
                    Friend_Menu_Exe_Add_Button.Enabled = True
                    Friend_Menu_Exe_Update_Button.Enabled = True
                    Friend_Menu_Exe_Delete_Button.Enabled = False
                    Friend_Menu_Exe_Msg_Label.Text = "*I 削除済の拡張子とアプリケーションです。"
                    Friend_Menu_Exe_Kaku_TextBox.Text = dtExe_Prog(dtExe_Prog_Select_Entry - 1).Kaku
                    Friend_Menu_Exe_Path_TextBox.Text = dtExe_Prog(dtExe_Prog_Select_Entry - 1).Path
                    Friend_Menu_Exe_Image_PictureBox.Image = dtExe_Prog(dtExe_Prog_Select_Entry - 1).Image

                Case "H"c
                    Friend_Menu_Exe_Add_Button.Enabled = True
                    Friend_Menu_Exe_Update_Button.Enabled = True
                    Friend_Menu_Exe_Delete_Button.Enabled = True
                    Friend_Menu_Exe_Msg_Label.Text = "*I ホールド中の拡張子とアプリケーションです。"
                    Friend_Menu_Exe_Kaku_TextBox.Text = dtExe_Prog(dtExe_Prog_Select_Entry - 1).Kaku
                    Friend_Menu_Exe_Path_TextBox.Text = dtExe_Prog(dtExe_Prog_Select_Entry - 1).Path
                    Friend_Menu_Exe_Image_PictureBox.Image = dtExe_Prog(dtExe_Prog_Select_Entry - 1).Image

                Case Else
                    Friend_Menu_Exe_Add_Button.Enabled = True
                    Friend_Menu_Exe_Update_Button.Enabled = True
                    Friend_Menu_Exe_Delete_Button.Enabled = True
                    Friend_Menu_Exe_Msg_Label.Text = "*I 登録済の拡張子とアプリケーションです。"
                    Friend_Menu_Exe_Kaku_TextBox.Text = dtExe_Prog(dtExe_Prog_Select_Entry - 1).Kaku
                    Friend_Menu_Exe_Path_TextBox.Text = dtExe_Prog(dtExe_Prog_Select_Entry - 1).Path
                    Friend_Menu_Exe_Image_PictureBox.Image = dtExe_Prog(dtExe_Prog_Select_Entry - 1).Image

            End Select

        End If

    End Sub

    ''' <summary>
    ''' The guards reject no selection, the add row and the first entry; each shows a warning and
    ''' leaves the table unchanged.
    ''' </summary>
    Private Sub Friend_Menu_Exe_UP_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_UP_Button.Click

        If dtExe_Prog_Select_Entry < 1 Then

            Friend_Menu_Exe_Msg_Label.Text = "*W エントリが選択されてません。"
            Exit Sub

        End If

        If dtExe_Prog_Select_Entry > dtExe_Prog_Last_Entry Then

            Friend_Menu_Exe_Msg_Label.Text = "*W 追加エントリです。"
            Exit Sub

        End If

        If dtExe_Prog_Select_Entry = 1 Then

            Friend_Menu_Exe_Msg_Label.Text = "*W 先頭エントリが選択されてます。"
            Exit Sub

        End If

        Friend_Menu_Exe_Msg_Label.Text = "*I 選択されたエントリを上移動しました。"

        ' Swaps the selected record with the one above, then writes each slot's old Entry number
        ' back, so numbers stay tied to position rather than moving with the record. Example:
        ' moving entry 3 up puts its record at index 1 with Entry 2, and the former entry 2 goes
        ' to index 2 with Entry 3.
        dtExe_Prog_Dummy_00 = dtExe_Prog(dtExe_Prog_Select_Entry - 2)     ' テーブルの入れ替え
        dtExe_Prog_Dummy_01 = dtExe_Prog(dtExe_Prog_Select_Entry - 1)

        dtExe_Prog(dtExe_Prog_Select_Entry - 1) = dtExe_Prog_Dummy_00
        dtExe_Prog(dtExe_Prog_Select_Entry - 2) = dtExe_Prog_Dummy_01

        dtExe_Prog(dtExe_Prog_Select_Entry - 1).Entry = dtExe_Prog_Dummy_01.Entry
        dtExe_Prog(dtExe_Prog_Select_Entry - 2).Entry = dtExe_Prog_Dummy_00.Entry

        ' Rebuilds the rows and then selects index n-2, the moved record's new row. That raises
        ' SelectedIndexChanged, which sets dtExe_Prog_Select_Entry to n-1, so a second press keeps
        ' moving the same record.
        Call Friend_Menu_Exe_ListBox_Make()                 ' リストボックスの再表示

        Friend_Menu_Exe_ListBox.SelectedIndex = dtExe_Prog_Select_Entry - 2

    End Sub

    ''' <summary>
    ''' Works like the Up handler in the other direction. The last entry cannot move down, because
    ''' the row below it is the add row.
    ''' </summary>
    Private Sub Friend_Menu_Exe_DOWN_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_DOWN_Button.Click

        If dtExe_Prog_Select_Entry < 1 Then

            Friend_Menu_Exe_Msg_Label.Text = "*W エントリが選択されてません。"
            Exit Sub

        End If

        If dtExe_Prog_Select_Entry > dtExe_Prog_Last_Entry Then

            Friend_Menu_Exe_Msg_Label.Text = "*W 追加エントリです。"
            Exit Sub

        End If

        If dtExe_Prog_Select_Entry = dtExe_Prog_Last_Entry Then

            Friend_Menu_Exe_Msg_Label.Text = "*W 最終エントリが選択されてます。"
            Exit Sub

        End If

        Friend_Menu_Exe_Msg_Label.Text = "*I 選択されたエントリを下移動しました。"

        ' Swaps the selected record with the next one and puts the slot numbers back. Example:
        ' moving entry 2 down puts its record at index 2 with Entry 3.
        dtExe_Prog_Dummy_00 = dtExe_Prog(dtExe_Prog_Select_Entry - 1)     ' テーブルの入れ替え
        dtExe_Prog_Dummy_01 = dtExe_Prog(dtExe_Prog_Select_Entry)

        dtExe_Prog(dtExe_Prog_Select_Entry - 1) = dtExe_Prog_Dummy_01
        dtExe_Prog(dtExe_Prog_Select_Entry) = dtExe_Prog_Dummy_00

        dtExe_Prog(dtExe_Prog_Select_Entry - 1).Entry = dtExe_Prog_Dummy_00.Entry
        dtExe_Prog(dtExe_Prog_Select_Entry).Entry = dtExe_Prog_Dummy_01.Entry

        Call Friend_Menu_Exe_ListBox_Make()                 ' リストボックスの再表示

        ' Index n is the row just below the old one, so the moved record stays selected and the
        ' selection handler updates the entry number to n+1.
        Friend_Menu_Exe_ListBox.SelectedIndex = dtExe_Prog_Select_Entry

    End Sub

    ''' <summary>
    ''' Toggles between held and active: a held entry becomes "A", and any other status, deleted
    ''' included, becomes "H".
    ''' </summary>
    Private Sub Friend_Menu_Exe_HOLD_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_HOLD_Button.Click


        If dtExe_Prog_Select_Entry < 1 Then

            Friend_Menu_Exe_Msg_Label.Text = "*W エントリが選択されてません。"

        ElseIf dtExe_Prog_Select_Entry > dtExe_Prog_Last_Entry Then

            Friend_Menu_Exe_Msg_Label.Text = "* W 追加エントリです。"

        Else

            Select Case dtExe_Prog(dtExe_Prog_Select_Entry - 1).Status
                Case "H"c
                    dtExe_Prog(dtExe_Prog_Select_Entry - 1).Status = "A"c
                    Friend_Menu_Exe_Msg_Label.Text = "*I ホールドを解除しました。"
                Case Else
                    dtExe_Prog(dtExe_Prog_Select_Entry - 1).Status = "H"c
                    Friend_Menu_Exe_Msg_Label.Text = "*I ホールドしました。"
            End Select

        End If

        ' The list is rebuilt and reselected on every path, the warning paths included. With no
        ' selection the index becomes -1; with the add row selected it becomes
        ' dtExe_Prog_Last_Entry, which is the add row again.
        Call Friend_Menu_Exe_ListBox_Make()                 ' リストボックスの再表示

        Friend_Menu_Exe_ListBox.SelectedIndex = dtExe_Prog_Select_Entry - 1

    End Sub

    ''' <summary>
    ''' Checks the edited extension and path, then appends a new active entry at the end of the
    ''' table. dtExe_Prog_Status works as a result code: empty means success, and "Kaku Error",
    ''' "Path Error" or "Kaku Name" selects the warning shown at the end.
    ''' </summary>
    Private Sub Friend_Menu_Exe_Add_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Add_Button.Click


        Dim strFile_Path As String                      ' チェック対象のパス名

        Dim iconTmp As Icon                             ' Icon
        Dim bmpImage_48 As Bitmap                       ' APP ICON IMAGE

        ' The capacity check against dtExe_Prog_Max_Entry comes first, so nothing is checked once
        ' the table is full.
        If dtExe_Prog_Last_Entry >= dtExe_Prog_Max_Entry Then

            Friend_Menu_Exe_Msg_Label.Text = "*W 登録可能なエントリがありません。"
            Exit Sub

        End If

        dtExe_Prog_Status = ""                              ' STATUS情報の初期化

        ' An extension must be longer than two characters and begin with "*.". So "*.txt" passes,
        ' while "*." or "txt" gives Kaku Error.
        If Len(Friend_Menu_Exe_Kaku_TextBox.Text) > 2 Then

            If Microsoft.VisualBasic.Left(Friend_Menu_Exe_Kaku_TextBox.Text, 2) = "*." Then

                strFile_Path = Friend_Menu_Exe_Path_TextBox.Text

                ' When the file exists, its associated icon is scaled to 48x48 and shown in the
                ' preview. That preview image is what gets stored in the new entry below.
                If My.Computer.FileSystem.FileExists(strFile_Path) Then     ' パスと実ファイルのチェック

                    iconTmp = System.Drawing.Icon.ExtractAssociatedIcon(strFile_Path)

                    Dim icon As Icon = New Icon(iconTmp, 48, 48)
                    ' ToBitmap returns a separate Bitmap, so both icons can be disposed right
                    ' after while the picture box keeps the bitmap.
                    bmpImage_48 = icon.ToBitmap                   ' バッファ用イメージ48の作成
                    iconTmp.Dispose()                               ' データサイズ節約をする為、Dispose実行
                    icon.Dispose()
                    Friend_Menu_Exe_Image_PictureBox.Image = bmpImage_48   ' パスに該当する 48ｘ48のアイコンを取得・セット

                Else

                    dtExe_Prog_Status = "Path Error"

                End If

                ' The duplicate scan compares the text with every entry, held and deleted ones
                ' included, and runs even after a path error. Because it is written later, "Kaku
                ' Name" replaces "Path Error" when both apply.
                For dtExe_Prog_Entry = 1 To dtExe_Prog_Last_Entry      ' 拡張子の重複チェック（ホールド・削除済も含む）

                    If dtExe_Prog(dtExe_Prog_Entry - 1).Kaku = Friend_Menu_Exe_Kaku_TextBox.Text Then dtExe_Prog_Status = "Kaku Name"

                Next dtExe_Prog_Entry

            Else

                dtExe_Prog_Status = "Kaku Error"

            End If

        Else

            dtExe_Prog_Status = "Kaku Error"

        End If

        Select Case dtExe_Prog_Status
            Case ""                                         ' 設定OK

                Friend_Menu_Exe_Msg_Label.Text = "*I エントリを追加しました。"

                ' 新エントリーの設定

                dtExe_Prog_Last_Entry = dtExe_Prog_Last_Entry + 1

                ' The count has just been raised, so the new record goes to index count-1 and its
                ' Entry equals the new count. Example: with 4 entries, the new one is stored at
                ' index 4 as entry 5.
                dtExe_Prog(dtExe_Prog_Last_Entry - 1).Entry = dtExe_Prog_Last_Entry

                dtExe_Prog(dtExe_Prog_Last_Entry - 1).Status = "A"c

                dtExe_Prog(dtExe_Prog_Last_Entry - 1).Kaku = Friend_Menu_Exe_Kaku_TextBox.Text

                ' Exe_Prog keeps only the file name, which is shown in the list rows; Path keeps
                ' the full path.
                dtExe_Prog(dtExe_Prog_Last_Entry - 1).Exe_Prog =
                    System.IO.Path.GetFileName(strFile_Path)

                dtExe_Prog(dtExe_Prog_Last_Entry - 1).Path = strFile_Path

                dtExe_Prog(dtExe_Prog_Last_Entry - 1).Operand = Friend_Menu_Exe_Operand_TextBox.Text

                ' Stores the 48x48 preview built above from this same path.
                dtExe_Prog(dtExe_Prog_Last_Entry - 1).Image = Friend_Menu_Exe_Image_PictureBox.Image

                Call Friend_Menu_Exe_ListBox_Make()                  ' リストボックスの再表示

                dtExe_Prog_Select_Entry = dtExe_Prog_Last_Entry      ' 削除・更新・移動は追加したエントリが対象

            Case "Kaku Name"                                ' 拡張子の重複設定?


                Friend_Menu_Exe_Msg_Label.Text = "*W 登録済の拡張子です。"

            Case "Path Error"                               ' パスが不正

                Friend_Menu_Exe_Msg_Label.Text = "*W 不正なアプリケーションです。"

            Case "Kaku Error"                               ' 拡張子の不正?

                Friend_Menu_Exe_Msg_Label.Text = "*W 不正な拡張子です。"

        End Select

    End Sub

    ''' <summary>
    ''' Checks the input like Add, but rewrites the selected entry in place, keeping its slot and
    ''' Entry number. The checks run in order (extension format, then duplicate, then file
    ''' existence), and each later check is skipped once an earlier one fails.
    ''' </summary>
    Private Sub Friend_Menu_Exe_Update_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Update_Button.Click

        Dim strFile_Path As String                      ' チェック対象のパス名

        Dim iconTmp As Icon                             ' Icon
        Dim bmpImage_48 As Bitmap                       ' APP ICON IMAGE

        dtExe_Prog_Status = ""                              ' STATUS情報の初期化

        If Len(Friend_Menu_Exe_Kaku_TextBox.Text) > 2 Then

            If Microsoft.VisualBasic.Left(Friend_Menu_Exe_Kaku_TextBox.Text, 2) = "*." Then

                For dtExe_Prog_Entry = 1 To dtExe_Prog_Last_Entry

                    ' The selected entry itself is excluded, so saving an entry under its own
                    ' extension is not flagged. The scan stops at the first clash.
                    If dtExe_Prog_Entry <> dtExe_Prog_Select_Entry And
                        dtExe_Prog(dtExe_Prog_Entry - 1).Kaku = Friend_Menu_Exe_Kaku_TextBox.Text Then

                        dtExe_Prog_Status = "Kaku Name"
                        Exit For

                    End If

                Next dtExe_Prog_Entry

                If dtExe_Prog_Status = "" Then

                    strFile_Path = Friend_Menu_Exe_Path_TextBox.Text

                    ' Only a path that exists right now is accepted, and the preview icon is
                    ' refreshed from it.
                    If My.Computer.FileSystem.FileExists(strFile_Path) Then     ' パスと実ファイルのチェック

                        iconTmp = System.Drawing.Icon.ExtractAssociatedIcon(strFile_Path)

                        Dim icon As Icon = New Icon(iconTmp, 48, 48)
                        bmpImage_48 = icon.ToBitmap                   ' バッファ用イメージ48の作成
                        iconTmp.Dispose()                               ' データサイズ節約をする為、Dispose実行
                        icon.Dispose()
                        Friend_Menu_Exe_Image_PictureBox.Image = bmpImage_48   ' パスに該当する 48ｘ48のアイコンを取得・セット

                    Else

                        dtExe_Prog_Status = "Path Error"

                    End If

                End If

            Else

                dtExe_Prog_Status = "Kaku Error"

            End If

        Else

            dtExe_Prog_Status = "Kaku Error"

        End If

        Select Case dtExe_Prog_Status
            Case ""                                         ' 設定OK

                Friend_Menu_Exe_Msg_Label.Text = "*I エントリを更新しました。"

                ' 更新エントリーの設定

                dtExe_Prog(dtExe_Prog_Select_Entry - 1).Status = "A"c

                ' The status was just set to active, so updating a held or deleted entry also
                ' releases or restores it.
                dtExe_Prog(dtExe_Prog_Select_Entry - 1).Kaku = Friend_Menu_Exe_Kaku_TextBox.Text

                dtExe_Prog(dtExe_Prog_Select_Entry - 1).Exe_Prog =
                    System.IO.Path.GetFileName(strFile_Path)

                dtExe_Prog(dtExe_Prog_Select_Entry - 1).Path = strFile_Path

                dtExe_Prog(dtExe_Prog_Select_Entry - 1).Operand = Friend_Menu_Exe_Operand_TextBox.Text

                dtExe_Prog(dtExe_Prog_Select_Entry - 1).Image = Friend_Menu_Exe_Image_PictureBox.Image

                ' Rebuilds the list so the row shows the new extension and file name.
                Call Friend_Menu_Exe_ListBox_Make()                  ' リストボックスの再表示

            Case "Kaku Name"                                ' 拡張子の重複設定?

                Friend_Menu_Exe_Msg_Label.Text = "*W 登録済の拡張子です。"

            Case "Path Error"                               ' パスが不正

                Friend_Menu_Exe_Msg_Label.Text = "*W 不正なアプリケーションです。"

            Case "Kaku Error"                               ' 拡張子の不正?

                Friend_Menu_Exe_Msg_Label.Text = "*W 不正な拡張子です。"

        End Select

    End Sub

    ''' <summary>
    ''' Marks the entry deleted instead of removing it. It keeps its slot and Entry number, still
    ''' blocks its extension in Add's duplicate scan, and can be changed again by Update or Hold.
    ''' The selection handler disables this button for the add row and for deleted entries, so
    ''' dtExe_Prog_Select_Entry is expected to name a real entry here.
    ''' </summary>
    Private Sub Friend_Menu_Exe_Delete_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Delete_Button.Click

        If dtExe_Prog(dtExe_Prog_Select_Entry - 1).Status = "D" Then

            Friend_Menu_Exe_Msg_Label.Text = "*W 削除済のエントリです。"
            Exit Sub

        End If

        dtExe_Prog(dtExe_Prog_Select_Entry - 1).Status = "D"c

        Call Friend_Menu_Exe_ListBox_Make()

    End Sub

    ''' <summary>
    ''' Points the directory list at the chosen drive, then calls the directory handler directly so
    ''' the file list follows at once. Any exception from the drive change is caught and ignored,
    ''' leaving the form open.
    ''' </summary>
    Private Sub Friend_Menu_Exe_DriveListBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_DriveListBox.SelectedValueChanged

        Try

            Friend_Menu_Exe_DirListBox.Path = Friend_Menu_Exe_DriveListBox.Drive     ' ディレクトリリストボックス共用設定

            Call Friend_Menu_Exe_DirListBox_SelectedValueChanged(sender, Nothing)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows in the file list the folder at the directory list's DirListIndex. It then calls the
    ''' file handler so the path box and preview match the new folder.
    ''' </summary>
    Private Sub Friend_Menu_Exe_DirListBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_DirListBox.SelectedValueChanged

        ' 全ファイルのパス名

        Friend_Menu_Exe_FileListBox.Path = Friend_Menu_Exe_DirListBox.DirList(Friend_Menu_Exe_DirListBox.DirListIndex)
        Call Friend_Menu_Exe_FileListBox_SelectedIndexChanged(sender, Nothing)

    End Sub

    ''' <summary>
    ''' Limits the file list to .exe and .lnk files; the pattern is set again on each call. Only
    ''' when a file name is selected does it build the full path, put it in the path box that Add
    ''' and Update read, and show its 48x48 icon.
    ''' </summary>
    Private Sub Friend_Menu_Exe_FileListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_FileListBox.SelectedIndexChanged

        Dim iconTmp As Icon                             ' Icon
        Dim bmpImage_48 As Bitmap                       ' APP ICON IMAGE

        Friend_Menu_Exe_FileListBox.Pattern = "*.exe;*.lnk"              ' *.exe, *.lnk を対象とする

        If Friend_Menu_Exe_FileListBox.FileName <> "" Then                          ' フォルダは除く

            Friend_Menu_Exe_Path_TextBox.Text = Friend_Menu_Exe_FileListBox.Path & "\" & Friend_Menu_Exe_FileListBox.FileName

            iconTmp = System.Drawing.Icon.ExtractAssociatedIcon(Friend_Menu_Exe_Path_TextBox.Text)

            Dim icon As Icon = New Icon(iconTmp, 48, 48)
            bmpImage_48 = icon.ToBitmap                   ' バッファ用イメージ48の作成
            iconTmp.Dispose()                               ' データサイズ節約をする為、Dispose実行
            icon.Dispose()
            Friend_Menu_Exe_Image_PictureBox.Image = bmpImage_48   ' パスに該当する 48ｘ48のアイコンを取得・セット

        End If


    End Sub

    ''' <summary>
    ''' Every hover handler follows the same steps: stop the timer, record a key string for the
    ''' control under the pointer, then start the timer again. The countdown therefore restarts on
    ''' each hover, and only the last control's key is acted on. The key must match a Case label in
    ''' the Tick handler exactly, or no message appears.
    ''' </summary>
    Private Sub Friend_Menu_Exe_Term_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Term_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_Term_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_ListBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_ListBox.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_ListBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_UP_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_UP_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_UP_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_HOLD_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_HOLD_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_HOLD_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_DOWN_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_DOWN_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_DOWN_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_Kaku_TextBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Kaku_TextBox.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_Kaku_TextBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Uses MouseMove rather than MouseHover, so the timer restarts on every movement over the
    ''' picture and fires only after the pointer pauses.
    ''' </summary>
    Private Sub Friend_Menu_Exe_Image_PictureBox_MouseMove(sender As Object, e As MouseEventArgs) Handles Friend_Menu_Exe_Image_PictureBox.MouseMove

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_Image_PictureBox_MouseMove"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_Path_TextBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Path_TextBox.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_Path_TextBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_Add_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Add_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_Add_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_Update_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Update_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_Update_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_Delete_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Delete_Button.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_Delete_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_Path_CheckBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Path_CheckBox.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_Path_CheckBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_Operand_TextBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_Operand_TextBox.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_Operand_TextBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_DriveListBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_DriveListBox.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_DriveListBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_DirListBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_DirListBox.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_DirListBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Menu_Exe_FileListBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Exe_FileListBox.MouseHover

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Exe_FileListBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Fires once per arming because it disables itself first. It reads the cursor, waits 300 ms
    ''' twice, and shows help only if the cursor is on the same screen point at all three readings.
    ''' The sleeps run on the UI thread, so the form does not respond for up to 600 ms.
    ''' </summary>
    Private Sub Friend_Tool_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Timer.Tick

        Friend_Tool_Msg_Timer.Enabled = False

        dtTool_Mouse_Point = New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
        System.Threading.Thread.Sleep(300)

        If dtTool_Mouse_Point = New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y) Then

            System.Threading.Thread.Sleep(300)

            If dtTool_Mouse_Point = New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y) Then

                ' The message position starts at the form's screen position and adds container and
                ' control offsets below. Title bar and border sizes are not included.
                dtTool_Msg_Top = Me.Top
                dtTool_Msg_Left = Me.Left

                ' Each case sets top, left, width and text in the shared dtTool_Msg values before
                ' calling Friend_Tool_Messages_Control. That call takes no arguments, so the
                ' values must be in place first.
                Select Case dtTool_Mouse_Select

                    Case "Friend_Menu_Exe_Term_Button_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_Exe_Hdr_Panel.Top
                        dtTool_Msg_Left += Friend_Menu_Exe_Hdr_Panel.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_Term_Button.Left
                        ' Places the message just right of the button. Example: form Left 100,
                        ' panel Left 0, button Left 300 and Width 40 give a message left of 450.
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Menu_Exe_Term_Button.Width + 10
                        dtTool_Msg_Width = 320
                        dtTool_Msg = "*[拡張子と起動アプリケーションの設定を閉じます。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_ListBox_MouseHover"

                        dtTool_Msg_Top += Friend_Manu_List_GroupBox.Top
                        ' The -16 lifts the message slightly above the list box top, and the +150
                        ' shifts it right into the list.
                        dtTool_Msg_Top += Friend_Menu_Exe_ListBox.Top - 16
                        dtTool_Msg_Left += Friend_Manu_List_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_ListBox.Left
                        dtTool_Msg_Left += 150
                        dtTool_Msg_Width = 320
                        dtTool_Msg = "*[" + "登録済の拡張子とアプリケーションを表示します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_UP_Button_MouseHover"

                        dtTool_Msg_Top += Friend_Manu_List_GroupBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_UP_Button.Top
                        dtTool_Msg_Left += Friend_Manu_List_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_UP_Button.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Menu_Exe_UP_Button.Width + 10
                        dtTool_Msg_Width = 330
                        dtTool_Msg = "*[" + "選択中の拡張子とアプリケーションを上移動します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_HOLD_Button_MouseHover"

                        dtTool_Msg_Top += Friend_Manu_List_GroupBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_HOLD_Button.Top
                        dtTool_Msg_Left += Friend_Manu_List_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_HOLD_Button.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Menu_Exe_HOLD_Button.Width + 10
                        dtTool_Msg_Width = 430
                        dtTool_Msg = "*[" + "選択中の拡張子とアプリケーションをホールド/ホールド解除します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_DOWN_Button_MouseHover"


                        dtTool_Msg_Top += Friend_Manu_List_GroupBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_DOWN_Button.Top
                        dtTool_Msg_Left += Friend_Manu_List_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_DOWN_Button.Left
                        dtTool_Msg_Left = dtTool_Msg_Left + Friend_Menu_Exe_DOWN_Button.Width + 10
                        dtTool_Msg_Width = 330
                        dtTool_Msg = "*[" + "選択中の拡張子とアプリケーションを下移動します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_Kaku_TextBox_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_Exe_GroupBox.Top
                        ' Starts the message 34 pixels above the text box top, so it sits above
                        ' the box.
                        dtTool_Msg_Top += Friend_Menu_Exe_Kaku_TextBox.Top - 34
                        dtTool_Msg_Left += Friend_Menu_Exe_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_Kaku_TextBox.Left
                        dtTool_Msg_Left += 10
                        dtTool_Msg_Width = 150
                        dtTool_Msg = "*[" + "拡張子を設定します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_Image_PictureBox_MouseMove"

                        dtTool_Msg_Top += Friend_Menu_Exe_GroupBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_Image_PictureBox.Top
                        ' Adding the picture height places the message just below the preview.
                        dtTool_Msg_Top += Friend_Menu_Exe_Image_PictureBox.Height
                        dtTool_Msg_Left += Friend_Menu_Exe_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_Image_PictureBox.Left
                        dtTool_Msg_Left += 10
                        dtTool_Msg_Width = 340
                        dtTool_Msg = "*[" + "アプリケーションから抽出したアイコンを表示します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_Path_TextBox_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_Exe_GroupBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_Path_TextBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_Path_TextBox.Height
                        dtTool_Msg_Left += Friend_Menu_Exe_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_Path_TextBox.Left
                        dtTool_Msg_Left += 10
                        dtTool_Msg_Width = 370
                        dtTool_Msg = "*[" + "選択されたアプリケーションのパス情報を表示します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_Add_Button_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_Exe_GroupBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_Add_Button.Top
                        ' Subtracting 37 raises the message above the button. The Update and
                        ' Delete buttons use the same offset.
                        dtTool_Msg_Top -= 37
                        dtTool_Msg_Left += Friend_Menu_Exe_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_Add_Button.Left
                        dtTool_Msg_Left += 10
                        dtTool_Msg_Width = 370
                        dtTool_Msg = "*[" + "設定された拡張子とアプリケーション情報を追加します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_Update_Button_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_Exe_GroupBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_Update_Button.Top
                        dtTool_Msg_Top -= 37
                        dtTool_Msg_Left += Friend_Menu_Exe_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_Update_Button.Left
                        dtTool_Msg_Left += 10
                        dtTool_Msg_Width = 370
                        dtTool_Msg = "*[" + "選択された拡張子とアプリケーション情報で更新します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_Delete_Button_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_Exe_GroupBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_Delete_Button.Top
                        dtTool_Msg_Top -= 37
                        dtTool_Msg_Left += Friend_Menu_Exe_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_Delete_Button.Left
                        dtTool_Msg_Left += 10
                        dtTool_Msg_Width = 370
                        dtTool_Msg = "*[" + "選択された拡張子とアプリケーション情報を削除します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_Path_CheckBox_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_Exe_GroupBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_Path_CheckBox.Top
                        ' The +20 offsets push the message down and to the right of the check
                        ' box's corner.
                        dtTool_Msg_Top += 20
                        dtTool_Msg_Left += Friend_Menu_Exe_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_Path_CheckBox.Left
                        dtTool_Msg_Left += 20
                        dtTool_Msg_Width = 400
                        dtTool_Msg = "*[" + "アプリケーション起動の引数にファイルパスを設定する場合" + vbNewLine +
                                     "  チェックします。)"
                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_Operand_TextBox_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_Exe_GroupBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_Operand_TextBox.Top
                        dtTool_Msg_Top += 20
                        dtTool_Msg_Left += Friend_Menu_Exe_GroupBox.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_Operand_TextBox.Left
                        dtTool_Msg_Left += 20
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[" + "アプリケーション起動の引数を設定します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_DriveListBox_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_App_File_Panel.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_DriveListBox.Top
                        dtTool_Msg_Left += Friend_Menu_App_File_Panel.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_DriveListBox.Left
                        ' Width + 6 puts the message just right of the drive list.
                        dtTool_Msg_Left += Friend_Menu_Exe_DriveListBox.Width + 6
                        dtTool_Msg_Width = 350
                        dtTool_Msg = "*[" + "アプリケーションを検索するボリュームを選択します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_DirListBox_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_App_File_Panel.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_DirListBox.Top
                        ' Adding the list height places the message just below the directory list.
                        dtTool_Msg_Top += Friend_Menu_Exe_DirListBox.Height
                        dtTool_Msg_Left += Friend_Menu_App_File_Panel.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_DirListBox.Left
                        dtTool_Msg_Left += 20
                        dtTool_Msg_Width = 360
                        dtTool_Msg = "*[" + "アプリケーションを検索するディレクトリを選択します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                    Case "Friend_Menu_Exe_FileListBox_MouseHover"

                        dtTool_Msg_Top += Friend_Menu_App_File_Panel.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_FileListBox.Top
                        dtTool_Msg_Top += Friend_Menu_Exe_FileListBox.Height
                        dtTool_Msg_Left += Friend_Menu_App_File_Panel.Left
                        dtTool_Msg_Left += Friend_Menu_Exe_FileListBox.Left
                        dtTool_Msg_Left += 20
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[" + "起動アプリケーションを選択します。"

                        Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                End Select

            End If

        End If

    End Sub


End Class
