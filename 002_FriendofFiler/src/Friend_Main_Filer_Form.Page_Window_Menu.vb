' Handles the filer window's page navigation, size sorting, dragging and placement, tray-icon
' shutdown and the checked-index submenu, all through module-level fields shared with the rest of
' the class. Most actions follow one order: close the side index form with request "T", change the
' page range or data, rebuild the index image, then reopen the form with request "O". Navigation
' and repositioning copy a page's folder start, end and stock entries from the 1-based dtPage
' table into the current range. When there is no folder data, they zero that range and disable
' sorting instead. Shutdown and the submenu are deferred through timers that stop themselves when
' they fire.
Partial Public Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

    '########################################
    ''フォルダーデータをソートする
    '　サイズの大きい方向へソート
    '########################################
    Private Sub Friend_Filer_Sort_Size_Down_Proc()
        ' Records which sort was applied last. The exchange loop below then reorders the 1-based
        ' range dtFolder_File_Start_Entry to dtFolder_File_Ended_Entry in place, with each array
        ' index shifted down by one.
        dtFolder_Form_Button_Check = "Size D"

        If dtFolder_File_Entry > 0 Then
            For dtFolder_Proc_Entry = dtFolder_File_Start_Entry To dtFolder_File_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To dtFolder_File_Ended_Entry
                    ' A swap happens when the earlier entry is larger, so each outer pass leaves
                    ' the smallest remaining Size at dtFolder_Proc_Entry and the range ends
                    ' ascending. For example, sizes 30,10,20 become 10,30,20 and then 10,20,30.
                    ' Equal sizes are never swapped.
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Size > dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).Size Then
                        ' dtFolder_00_Dmy is the shared temporary for the three-step swap.
                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If

    End Sub
    '########################################
    ''フォルダーデータをソートする
    '　サイズの小さい方向へソート
    '########################################
    Private Sub Friend_Filer_Sort_Size_Up_Proc()
        ' Uses the same exchange loop as the other size sort, with the comparison reversed.
        dtFolder_Form_Button_Check = "Size U"

        If dtFolder_File_Entry > 0 Then
            For dtFolder_Proc_Entry = dtFolder_File_Start_Entry To dtFolder_File_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To dtFolder_File_Ended_Entry
                    ' Swapping when the earlier entry is smaller moves the largest remaining Size
                    ' forward, so 10,30,20 becomes 30,10,20 and then 30,20,10, which is
                    ' descending.
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Size < dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).Size Then
                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If

    End Sub
    '########################################
    ''メニューUPボタン選択処理
    '########################################
    Private Sub Friend_Filer_Menu_UP_Button_Click(sender As Object, e As EventArgs) Handles Friend_Filer_Menu_UP_Button.Click

        dtFolder_Form_Filer_Mode = "Close"
        dtFolder_Control_Reqest = "T"
        ' The side index form is closed before the page changes so that it can be reopened for the
        ' new page at the end.
        Call Friend_Main_Folder_Index_Form_Term()

        ' Page numbers are 1-based. At page 1 the number stays put and the same page is reloaded.
        If dtPage_Proc_Entry > 1 Then
            dtPage_Proc_Entry -= 1
        End If

        ' With folder data, the page's dtPage row (page number minus one) supplies the folder
        ' range for the image rebuild. This relies on dtPage_Proc_Entry being at least 1.
        If dtFolder_Data_Ended_Entry > 0 Then
            dtFolder_Start_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Start_Entry
            dtFolder_Ended_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Ended_Entry
            dtFolder_Stock_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry
            Call Friend_Main_Index_Form_Image_Data_Setup()
            Friend_Filer_Sort_Button.Enabled = True
        Else
            ' Without folder data, every range field is zeroed and sorting is disabled, so later
            ' handlers see an empty page 0.
            dtPage_Proc_Entry = 0
            dtFolder_Start_Folder_Entry = 0
            dtFolder_Ended_Folder_Entry = 0
            dtFolder_Stock_Folder_Entry = 0
            dtFolder_Index_Start_Entry = 0
            dtFolder_Index_Ended_Entry = 0
            Friend_Filer_Sort_Button.Enabled = False
        End If

        ' The side index form is reopened in both branches.
        dtFolder_Control_Reqest = "O"
        Call Friend_Main_Folder_Index_Form_Open()

    End Sub
    '########################################
    ''メニューDownボタン選択処理
    '########################################
    Private Sub Friend_Filer_Menu_DOWN_Button_Click(sender As Object, e As EventArgs) Handles Friend_Filer_Menu_DOWN_Button.Click

        dtFolder_Form_Filer_Mode = "Close"
        dtFolder_Control_Reqest = "T"
        Call Friend_Main_Folder_Index_Form_Term()

        ' Stops at dtPage_Last_Entry, so pressing down on the last page reloads that page.
        If dtPage_Proc_Entry < dtPage_Last_Entry Then
            dtPage_Proc_Entry += 1
        End If

        If dtFolder_Data_Ended_Entry > 0 Then

            dtFolder_Start_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Start_Entry
            dtFolder_Ended_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Ended_Entry
            dtFolder_Stock_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry
            Call Friend_Main_Index_Form_Image_Data_Setup()
            Friend_Filer_Sort_Button.Enabled = True
        Else
            dtPage_Proc_Entry = 0
            dtFolder_Start_Folder_Entry = 0
            dtFolder_Ended_Folder_Entry = 0
            dtFolder_Stock_Folder_Entry = 0
            dtFolder_Index_Start_Entry = 0
            dtFolder_Index_Ended_Entry = 0
            Friend_Filer_Sort_Button.Enabled = False
        End If

        dtFolder_Control_Reqest = "O"
        Call Friend_Main_Folder_Index_Form_Open()

    End Sub
    '########################################
    ''ノーティファイアイコン・マウスダブルクリック
    '########################################
    Private Sub Friend_Main_NotifyIcon_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Friend_Main_NotifyIcon.MouseDoubleClick

        ' Shutdown is not run here. The timer tick does it in two stages, each 400 ms apart.
        dtFolder_Proc_Mode = "INDEX-TERM"
        Friend_Main_Term_Timer.Interval = 400
        Friend_Main_Term_Timer.Enabled = True

    End Sub
    '########################################
    ''終了処理:
    ''応答なし対応
    '########################################
    Private Sub Friend_Main_Term_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Main_Term_Timer.Tick

        ' Both calls disarm the timer, so each tick runs only once until the timer is re-armed.
        Friend_Main_Term_Timer.Stop()
        Friend_Main_Term_Timer.Enabled = False

        Select Case dtFolder_Proc_Mode
            ' The first stage only closes the side index form, then re-arms the timer with
            ' FILER-TERM and returns, so the final steps run on a later tick after that close has
            ' been handled.
            Case "INDEX-TERM"
                dtFolder_Control_Reqest = "T"
                Call Friend_Main_Folder_Index_Form_Term()

                dtFolder_Proc_Mode = "FILER-TERM"
                Friend_Main_Term_Timer.Interval = 400
                Friend_Main_Term_Timer.Enabled = True
                Exit Sub
            ' This case is empty, so FILER-TERM falls out of the Select to the final shutdown
            ' steps below. Any other mode ends the tick with nothing done.
            Case "FILER-TERM"
            Case Else
                Exit Sub
        End Select

        Call Friend_Module_Historys_File_Output()       'アクセス履歴・テーブル出力
        Call Friend_Main_Ended_File_Make()              '終了ファイル生成
        Me.Visible = False
        ' The tray icon is disposed before Application.Exit so that it does not stay in the
        ' notification area after the process ends.
        Friend_Main_NotifyIcon.Dispose()
        Application.Exit()

    End Sub
    '########################################
    ''ファイラーマウスの押下処理
    ''フォーム左クリックは移動
    '########################################
    Private Sub Friend_Main_Filer_Form_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, Friend_Filer_Image_Button.MouseDown

        ''左サイドフォームのクローズ
        dtFolder_Control_Reqest = "T"
        ' Any press on the form or its image button closes the side index form first.
        Call Friend_Main_Folder_Index_Form_Term()

        If (e.Button And MouseButtons.Left) = System.Windows.Forms.MouseButtons.Left Then
            ' Stores the press point, in the pressed control's client coordinates, as the anchor
            ' for dragging.
            dtProgram_Point = New Point(e.X, e.Y)
        End If

    End Sub
    '########################################
    ''マウスの移動処理:左クリックで移動
    '########################################
    Private Sub Friend_Main_Filer_Form_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, Friend_Filer_Image_Button.MouseMove

        If (e.Button And MouseButtons.Left) = System.Windows.Forms.MouseButtons.Left Then

            ' The window moves by the pointer's offset from the anchor: pressing at (10,5) and
            ' moving to (25,8) adds 15 to Left and 3 to Top. Because the window follows the
            ' pointer, the offset stays small from one move to the next.
            Me.Left = (Me.Left + (e.X - dtProgram_Point.X))
            Me.Top = (Me.Top + (e.Y - dtProgram_Point.Y))
        End If

    End Sub
    '########################################
    ''アイコンボタン左クリック:前面に移動
    '########################################
    Private Sub Friend_Filer_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Filer_Image_Button.Click

        ' Setting and then clearing TopMost brings the window to the front without leaving it
        ' always on top.
        Me.TopMost = True
        Me.TopMost = False

    End Sub
    '########################################
    ''アイコンボタン左クリック:現在位置の保存
    '########################################
    Private Sub Friend_Main_Filer_Form_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, Friend_Filer_Image_Button.MouseUp

        ' Keeps at least 48 pixels of the window above the screen bottom. With a height of 1080, a
        ' Top of 1050 becomes 1032.
        If (Friend_Module_Table.dcWindows_Max_Height - 48) <= Me.Top Then
            Me.Top = Friend_Module_Table.dcWindows_Max_Height - 48
        End If

        ' In title mode "C" only the vertical clamp applies, and the stored position, page and
        ' side form stay unchanged.
        If Friend_Module_Table.Friend_Filer_Title_Button_Mode <> "C" Then

            ' CShort raises OverflowException if the position falls outside the Short range.
            dtFolder_Form_Top = CShort(Me.Top)
            ' The side index form is placed directly under the filer, using the module's form top
            ' plus form height.
            dtFolder_Folder_Top = CShort(Friend_Module_Table.dtFolder_Form_Top + Friend_Module_Table.dtFolder_Form_Height)

            ' Keeps the image button's right edge on screen, so the icon can still be grabbed.
            If Friend_Module_Table.dcWindows_Max_Width <= Me.Left + Friend_Filer_Image_Button.Width Then
                Me.Left = Friend_Module_Table.dcWindows_Max_Width - Friend_Filer_Image_Button.Width
            End If

            dtFolder_Form_Left = CShort(Me.Left)
            dtFolder_Folder_Left = CShort(Me.Left)

            ' Called before page 1 is read from dtPage below.
            Call Friend_Module_Index_Page()

            If dtFolder_Data_Ended_Entry > 0 Then
                ' Releasing the window always resets navigation to page 1.
                dtPage_Proc_Entry = 1
                dtFolder_Start_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Start_Entry
                dtFolder_Ended_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Ended_Entry
                dtFolder_Stock_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry
                Call Friend_Main_Index_Form_Image_Data_Setup()
                Friend_Filer_Sort_Button.Enabled = True
            Else
                dtPage_Proc_Entry = 0
                dtFolder_Start_Folder_Entry = 0
                dtFolder_Ended_Folder_Entry = 0
                dtFolder_Stock_Folder_Entry = 0
                dtFolder_Index_Start_Entry = 0
                dtFolder_Index_Ended_Entry = 0
                Friend_Filer_Sort_Button.Enabled = False
            End If

            dtFolder_Control_Reqest = "O"
            Call Friend_Main_Folder_Index_Form_Open()

            ' Raises the window to the front in the same way as the image button click.
            Me.TopMost = True
            Me.TopMost = False
        End If

    End Sub
    '########################################
    ''サブエントリー処理:
    '　　表示選択処理・前処理
    '########################################
    Public Sub Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        ' The menu is shown from Friend_Main_Proc_Timer's tick 200 ms later, so this public entry
        ' returns to its caller before the modal menu opens.
        Friend_Main_Proc_Timer.Interval = 200
        Friend_Main_Proc_Timer.Enabled = True

    End Sub
    '########################################
    ''選択処理:
    '　　表示選択処理
    '########################################
    Private Sub Friend_Main_Proc_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Main_Proc_Timer.Tick

        ' Stopping the timer first makes the tick run once.
        Friend_Main_Proc_Timer.Stop()
        Friend_Main_Proc_Timer.Enabled = False

        ''6項目メニュー
        dtLeft_Form_Title = "ファイラーインデックスのメニュー"
        ' Option 0 offers only the first three menu lines and option 1 offers all six. Any other
        ' value keeps the previous count.
        Select Case dtOption_Select_00
            Case 0
                dtLeft_Form_Req_Menu_Entry = 3
            Case 1
                dtLeft_Form_Req_Menu_Entry = 6
        End Select
        dtLeft_Form_Menu(0) = "・本サブメニューのクローズ  "
        dtLeft_Form_Menu(1) = "・チェック済インデックスの登録情報作成  "
        dtLeft_Form_Menu(2) = "・チェック済インデックスの全解除  "
        dtLeft_Form_Menu(3) = "・チェック済フォルダ、ファイルの削除  "
        dtLeft_Form_Menu(4) = "・チェック済フォルダ、ファイルのコピー  "
        dtLeft_Form_Menu(5) = "・チェック済フォルダ、ファイルの切り取り  "

        ' Places the menu just below the filer, to the right of the title button.
        dtLeft_Form_Req_Top = CShort(Me.Top + Me.Height)
        dtLeft_Form_Req_Left = CShort(Me.Left + Friend_Filer_Title_Button.Width)

        Friend_Left_Menu_Form.ShowDialog()

        Select Case dtLeft_Form_Select
            Case 2
                Call Friend_Main_Index_Add_File_Make_Sub()
                Exit Sub
            Case 3
                Call Friend_Main_Index_Check_Reset_Sub()
                Exit Sub
            Case 4
            Case 5
            Case 6
            Case Else
                Exit Sub
        End Select

        Select Case dtLeft_Form_Select
            Case 4
                ' Each file operation records its request in dtFile_Call_Reqest before calling the
                ' matching routine.
                dtFile_Call_Reqest = "Delete"
                Call Friend_Main_Index_Check_File_Delete_Sub()

            Case 5
                dtFile_Call_Reqest = "Copy"
                Call Friend_Main_Index_Check_File_Copy_Sub()

            Case 6
                dtFile_Call_Reqest = "Cut"
                Call Friend_Main_Index_Check_File_Cut_Sub()
        End Select

        ''ファイラーをアクティブにする
        ''dtDrop_String_Mode:C フォルダー、D ファイル、N 対象データなし
        ''dtDrop_Index_Mode:I インデックス、L インデックス構成一覧、P ファイラー
        dtDrop_Index_Status = "N"
        ' Reached only after a delete, copy or cut. The drag-drop routine is then called on the
        ' default form instance with mode "P" and the current call path.
        dtDrop_Index_Entry = 1
        dtDrop_Index_Mode = "P"
        dtDrop_Index_Path = dtFolder_Call_Path
        Call My.Forms.Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

    End Sub
    '########################################
    ''左メニューの登録情報作成ボタン:
    '　インデックス登録情報の作成処理
    '########################################
    Private Sub Friend_Main_Index_Add_File_Make_Sub()

        ''左サイドフォームのクローズ
        dtFolder_Form_Filer_Mode = "Close"
        ' The side form is closed before the checked entries are processed and is reopened at the
        ' end in every branch.
        dtFolder_Control_Reqest = "T"
        Call Friend_Main_Folder_Index_Form_Term()

        If dtFolder_Data_Ended_Entry > 0 Then
            dtFolder_Data_Check_Entry = 0
            ' Counts entries whose Check is "C" across the 1-based data range. The count decides
            ' whether parameters are written at all.
            For dtFolder_Proc_Entry = dtFolder_Data_Start_Entry To dtFolder_Data_Ended_Entry
                If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                    dtFolder_Data_Check_Entry += 1
                End If
            Next

            If dtFolder_Data_Check_Entry > 0 Then

                ' The check and save run only when at least one index is checked, and the image is
                ' rebuilt after them.
                Call Friend_Module_Add_Index_Param_File_Check()
                Call Friend_Module_Add_Index_Param_Save()

                Call Friend_Main_Index_Form_Image_Data_Setup()

                ' The message is placed below the filer, to the right of the image panel, with a
                ' width chosen per message.
                dtShort_Mag_Top = CShort(Me.Top + Me.Height)
                dtShort_Msg_Left = CShort(Me.Left + Friend_Filer_Image_Panel.Width)
                dtShort_Msg_Width = 350
                dtShort_Mag = "*I チェック済インデックスの登録情報作成" & vbCrLf
                ' The reported number is the checked count, so three checked entries report 3.
                dtShort_Mag = dtShort_Mag & CStr(dtFolder_Data_Check_Entry) & " インデックスの登録情報を作成しました。"

                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            Else
                dtShort_Mag_Top = CShort(Me.Top + Me.Height)
                dtShort_Msg_Left = CShort(Me.Left + Friend_Filer_Image_Panel.Width)
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W チェック済インデックスの登録情報作成" & vbCrLf
                dtShort_Mag = dtShort_Mag & "チェックされたインデックスがありません。"

                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            End If
        Else
            dtShort_Mag_Top = CShort(Me.Top + Me.Height)
            dtShort_Msg_Left = CShort(Me.Left + Friend_Filer_Image_Panel.Width)
            dtShort_Msg_Width = 400
            dtShort_Mag = "*W チェック済インデックスの登録情報作成" & vbCrLf
            dtShort_Mag = dtShort_Mag & "フォルダ配下にフォルダ、ファイルがありません。"

            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If

        ''インデックスの構成数の参照
        dtFolder_Control_Reqest = "O"
        ' Reopens the side form in every branch, including the warning cases.
        Call Friend_Main_Folder_Index_Form_Open()

    End Sub
    '########################################
    ''左メニューの全解除ボタン:
    ' インデックス全チェック解除
    '########################################
    Private Sub Friend_Main_Index_Check_Reset_Sub()

        If dtFolder_Data_Ended_Entry > 0 Then
            dtFolder_Data_Check_Entry = 0
            ' Counting and clearing happen in one pass, and each cleared entry gets a single space
            ' as its Check value.
            For dtFolder_Proc_Entry = dtFolder_Data_Start_Entry To dtFolder_Data_Ended_Entry

                If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                    dtFolder_Data_Check_Entry += 1
                    dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = " "
                End If
            Next

            ' The side form is closed, rebuilt and reopened only when something was cleared.
            ' Otherwise only a warning is shown.
            If dtFolder_Data_Check_Entry > 0 Then

                ''左サイドフォームのクローズ
                dtFolder_Control_Reqest = "T"
                Call Friend_Main_Folder_Index_Form_Term()

                ''インデックス表示のリセット
                Call Friend_Main_Index_Form_Image_Data_Setup()

                ''左サイドフォームのオープン
                dtFolder_Control_Reqest = "O"
                Call Friend_Main_Folder_Index_Form_Open()

                dtShort_Mag_Top = CShort(Me.Top + Me.Height)
                dtShort_Msg_Left = CShort(Me.Left + Friend_Filer_Image_Panel.Width)
                dtShort_Msg_Width = 400
                dtShort_Mag = "*I チェック済インデックスの全解除" & vbCrLf
                dtShort_Mag = dtShort_Mag & CStr(dtFolder_Data_Check_Entry) & " インデックスのチェックを解除しました。"

                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Else
                dtShort_Mag_Top = CShort(Me.Top + Me.Height)
                dtShort_Msg_Left = CShort(Me.Left + Friend_Filer_Image_Panel.Width)
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W チェック済インデックスの全解除" & vbCrLf
                dtShort_Mag = dtShort_Mag & "チェックされたインデックスがありません。"

                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            End If
        Else
            dtShort_Mag_Top = CShort(Me.Top + Me.Height)
            dtShort_Msg_Left = CShort(Me.Left + Friend_Filer_Image_Panel.Width)
            dtShort_Msg_Width = 400
            dtShort_Mag = "*W チェック済インデックスの全解除" & vbCrLf
            dtShort_Mag = dtShort_Mag & "フォルダ配下にフォルダ、ファイルがありません。"

            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If

    End Sub
    '########################################
    ''左メニューの削除ボタン:
    '　チェック済み削除処理
    '########################################
    Private Sub Friend_Main_Index_Check_File_Delete_Sub()

        ''左サイドフォームのクローズ
        dtFolder_Control_Reqest = "T"
        ' The side form is closed here and is not reopened by this routine.
        Call Friend_Main_Folder_Index_Form_Term()

        If dtFolder_Data_Ended_Entry > 0 Then
            dtFolder_Data_Check_Entry = 0
            ' This count starts at entry 1 rather than at dtFolder_Data_Start_Entry.
            For dtFolder_Proc_Entry = 1 To dtFolder_Data_Ended_Entry
                If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                    dtFolder_Data_Check_Entry += 1
                End If
            Next

            If dtFolder_Data_Check_Entry > 0 Then

                ' The file access dialog runs modally with index ID "A" and request "Delete", and
                ' it reports its result through dtFile_IO_Status.
                dtFile_Call_Index_ID = "A"
                dtFile_Call_Reqest = "Delete"
                Friend_File_Access_Form.ShowDialog()

                ' Only status "N" after the dialog produces the completion message. Any other
                ' status shows nothing here.
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = CShort(Me.Top + Me.Height)
                    dtShort_Msg_Left = CShort(Me.Left + Friend_Filer_Image_Panel.Width)
                    dtShort_Msg_Width = 300
                    dtShort_Mag = "*I チェック済インデックス情報の削除" & vbCrLf
                    dtShort_Mag = dtShort_Mag & "インデックス情報の削除を実行しました。"

                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
            Else
                dtShort_Mag_Top = CShort(Me.Top + Me.Height)
                dtShort_Msg_Left = CShort(Me.Left + Friend_Filer_Image_Panel.Width)
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W チェック済インデックスの本体登録" & vbCrLf
                dtShort_Mag = dtShort_Mag & "チェックされたインデックスがありません。"

                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            End If

            ''フォルダー構成のリセット
            Call Friend_Main_Index_Form_Image_Data_Setup()
        Else
            ' With no folder data, only the warning is shown and the index image is not rebuilt.
            dtShort_Mag_Top = CShort(Me.Top + Me.Height)
            dtShort_Msg_Left = CShort(Me.Left + Friend_Filer_Image_Panel.Width)
            dtShort_Msg_Width = 400
            dtShort_Mag = "*W チェック済インデックスの本体登録" & vbCrLf
            dtShort_Mag = dtShort_Mag & "フォルダ配下にフォルダ、ファイルがありません。"

            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If

    End Sub
End Class
