' Handles the filer form's menu buttons: quitting the program, closing and reopening the folder
' index window, and a sort menu that reorders the folder data table in place. Before each call to
' the index close or open routine, the handler sets dtFolder_Control_Reqest, 'T' before closing
' and 'O' before opening. The sort handler closes the index, builds a modal menu through the
' shared dtLeft_Form_* fields, and runs one sort routine chosen from dtLeft_Form_Select. It then
' rebuilds the page table and reopens the index. Each sort routine records its key in
' dtFolder_Form_Button_Check, which the next menu build uses to star the current order.
Partial Public Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

    '***************************************************************************
    '*       ファイラー・メニュー・ボタン動作
    ' 
    '*       (1) 終了ボタン
    '
    '
    '***************************************************************************
    '
    '*--------------------------------------------------------------------------
    '*       ファイラー・メニュー・エンド・ボタン処理（Friend_Filer_Menu_Term_Button_Click)
    '
    '*       （処理概要）
    '*         ファイラーメニュー<エンド>ボタンをクリックすると、本処理にてアプリを終了する。
    '
    '*--------------------------------------------------------------------------
    '
    Private Sub _
        Friend_Filer_Menu_Term_Button_Click(sender As Object, e As EventArgs) _
        Handles Friend_Filer_Menu_Term_Button.Click
        '
        Call Friend_Module_Historys_File_Output()       'アクセス履歴・テーブル出力
        ' Both output calls run before any window is torn down. Only after them are the helper
        ' forms released and the process asked to exit.
        Call Friend_Main_Ended_File_Make()              '終了ファイル生成
        '
        Friend_Short_Msg_Form.Close()                   '次へ送るを閉じる
        ' Each helper form is closed and then disposed, so it is released rather than only hidden
        ' before Application.Exit runs.
        Friend_Short_Msg_Form.Dispose()
        Friend_Tool_Message_Form.Close()                '選択リストを閉じる
        Friend_Tool_Message_Form.Dispose()
        Me.Visible = False
        ' Disposing the NotifyIcon removes the tray icon at once instead of leaving it until the
        ' shell notices the process is gone. The form is hidden first so nothing stays on screen
        ' during shutdown.
        Friend_Main_NotifyIcon.Dispose()
        ' Application.Exit asks every message loop to end and then returns to this handler, so it
        ' has to stay the last step.
        Application.Exit()                              'プログラム（Friend)を終了
        '
    End Sub

    '
    Private Sub _
        Friend_Filer_Mini_Button_MouseDown(sender As Object, e As MouseEventArgs)
        ' MouseButtons is a flag set, so the And test accepts a press that includes the left
        ' button even when another button is also down. Only then is the press position, in the
        ' control's own client coordinates, kept in dtProgram_Point.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            dtProgram_Point = New Point(e.X, e.Y)
        End If
    End Sub

    '
    'インデックスクローズボタン処理
    Private Sub _
        Friend_Filer_Index_Close_Button_Click(sender As Object, e As EventArgs) _
        Handles Friend_Filer_Index_Close_Button.Click
        '
        dtFolder_Control_Reqest = "T"
        ' Each handler pairs its flag with the matching routine, 'T' with the term routine and 'O'
        ' with the open routine. Both handlers leave dtFolder_Form_Filer_Mode at "Close"
        ' afterwards.
        Call Friend_Main_Folder_Index_Form_Term()
        dtFolder_Form_Filer_Mode = "Close"
        Exit Sub
        '
    End Sub

    'インデックス表示ボタン処理
    Private Sub _
        Friend_Filer_Index_Open_Button_Click(sender As Object, e As EventArgs) _
        Handles Friend_Filer_Index_Open_Button.Click
        '
        dtFolder_Control_Reqest = "O"

        Call Friend_Main_Folder_Index_Form_Open()
        dtFolder_Form_Filer_Mode = "Close"
        Exit Sub
        '
    End Sub

    'ソートメニューとソート処理
    'ソートメニュー（ファイル名）
    Private Sub _
        Friend_Filer_Sort_Name_Button_Click(sender As Object, e As EventArgs) _
        Handles Friend_Filer_Sort_Button.Click
        '
        Dim idx_view As Char = "N"
        ' The index window is closed before the modal menu appears. It is reopened at the end of
        ' this handler whatever the user picks, including closing the menu without a choice.
        dtFolder_Control_Reqest = "T"                       'インデックスクローズ
        Call Friend_Main_Folder_Index_Form_Term()
        '
        dtLeft_Form_Title = "インデックスのソートメニュー"
        ' Nine entries, indexes 0 to 8. Entry 0 closes the menu, and entries 1 to 8 are four keys,
        ' each in a ↓ form and a ↑ form.
        dtLeft_Form_Req_Menu_Entry = 9
        dtLeft_Form_Menu(0) = "・ソートメニューのクローズ  "
        ' Each entry gets a "*" prefix when dtFolder_Form_Button_Check holds the key stored by its
        ' sort routine, and "・" otherwise. For example, after a "Name D" sort only entry 1 is
        ' starred. If no sort has run yet, no entry is starred.
        Select Case dtFolder_Form_Button_Check             'ファイル名のソート（降順）
            Case "Name D"
                dtLeft_Form_Menu(1) = "*ファイル名によるソート↓" & "  "
            Case Else
                dtLeft_Form_Menu(1) = "・ファイル名によるソート↓" & "  "
        End Select
        Select Case dtFolder_Form_Button_Check             'ファイル名のソート（昇順）
            Case "Name U"
                dtLeft_Form_Menu(2) = "*ファイル名によるソート↑" & "  "
            Case Else
                dtLeft_Form_Menu(2) = "・ファイル名によるソート↑" & "  "
        End Select
        '
        Select Case dtFolder_Form_Button_Check        'アクセス日時のソート（降順）
            Case "Update D"
                dtLeft_Form_Menu(3) = "*アクセス日時によるファイルのソート↓" & "  "
            Case Else
                dtLeft_Form_Menu(3) = "・アクセス日時によるファイルのソート↓" & "  "
        End Select
        Select Case dtFolder_Form_Button_Check        'アクセス日時のソート（昇順）
            Case "Update U"
                dtLeft_Form_Menu(4) = "*アクセス日時によるファイルのソート↑" & "  "
            Case Else
                dtLeft_Form_Menu(4) = "・アクセス日時によるファイルのソート↑" & "  "
        End Select
        '
        Select Case dtFolder_Form_Button_Check        '拡張子によるのソート（降順）
            Case "Kaku D"
                dtLeft_Form_Menu(5) = "*拡張子によるファイルのソート↓" & "  "
            Case Else
                dtLeft_Form_Menu(5) = "・拡張子によるファイルのソート↓" & "  "
        End Select
        Select Case dtFolder_Form_Button_Check        '拡張子によるのソート（昇順）
            Case "Kaku U"
                dtLeft_Form_Menu(6) = "*拡張子によるファイルのソート↑" & "  "
            Case Else
                dtLeft_Form_Menu(6) = "・拡張子によるファイルのソート↑" & "  "
        End Select
        '
        Select Case dtFolder_Form_Button_Check        'サイズによるのソート（降順）
            Case "Size D"
                dtLeft_Form_Menu(7) = "*サイズによるファイルのソート↓" & "  "
            Case Else
                dtLeft_Form_Menu(7) = "・サイズによるファイルのソート↓" & "  "
        End Select
        Select Case dtFolder_Form_Button_Check        'サイズによるのソート（昇順）
            Case "Size U"
                dtLeft_Form_Menu(8) = "*サイズによるファイルのソート↑" & "  "
            Case Else
                dtLeft_Form_Menu(8) = "・サイズによるファイルのソート↑" & "  "
        End Select
        '
        dtLeft_Form_Req_Top = Me.Top + Me.Height
        dtLeft_Form_Req_Left = Me.Left + Friend_Filer_Image_Panel.Top
        ' ShowDialog blocks until the menu form closes, so dtLeft_Form_Select is read only after
        ' the user has chosen.
        Friend_Left_Menu_Form.ShowDialog()         'ソートメニューを選択
        '
        Select Case dtLeft_Form_Select
            Case 0
                idx_view = "N"
            Case 1
                idx_view = "N"
            Case 2                                  'ファイル名（降順)
                Call Friend_Filer_Sort_Name_Down_Proc()
                idx_view = "Y"
            Case 3                                  'ファイル名（昇順)
                Call Friend_Filer_Sort_Name_Up_Proc()
                idx_view = "Y"
            Case 4                                  'アクセス日時（降順)
                Call Friend_Filer_Sort_Date_Down_Proc()
                idx_view = "Y"
            Case 5                                  'アクセス日時（昇順)
                Call Friend_Filer_Sort_Date_Up_Proc()
                idx_view = "Y"
            Case 6                                  '拡張子（降順)
                Call Friend_Filer_Sort_Kaku_Down_Proc()
                idx_view = "Y"
            Case 7                                  '拡張子（昇順)
                Call Friend_Filer_Sort_Kaku_Up_Proc()
                idx_view = "Y"
            Case 8                                  'サイズ（降順)
                Call Friend_Filer_Sort_Size_Down_Proc()
                idx_view = "Y"
            Case 9                                  'サイズ（昇順)
                Call Friend_Filer_Sort_Size_Up_Proc()
                idx_view = "Y"
        End Select
        '
        If idx_view = "Y" Then                        '＜＜フォルダ&ファイルの表示＞＞
            ' The page table is rebuilt from the reordered data before any page is chosen, because
            ' the visible entry ranges are read from dtPage just below.
            Call Friend_Module_Index_Page()           'ページテーブル生成
            ' With at least one entry, page 1 becomes current. dtPage is 0-based, so page number 1
            ' reads dtPage(0), and its start, end and stock entries become the shown range.
            If dtFolder_Data_Ended_Entry > 0 Then     '表示対象なし（なしファイル）
                dtPage_Proc_Entry = 1
                dtFolder_Start_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Start_Entry
                dtFolder_Ended_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Ended_Entry
                dtFolder_Stock_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry
                '
                Call Friend_Main_Index_Form_Image_Data_Setup() 'インデックス・イメージパネル
                '
                Friend_Filer_Sort_Button.Enabled = True      'ソート・ボタン
            Else
                ' With no entries, every page and range counter is zeroed and the sort button is
                ' disabled, so the menu cannot be opened on an empty listing.
                dtPage_Proc_Entry = 0
                dtFolder_Start_Folder_Entry = 0
                dtFolder_Ended_Folder_Entry = 0
                dtFolder_Stock_Folder_Entry = 0
                dtFolder_Index_Start_Entry = 0
                dtFolder_Index_Ended_Entry = 0
                Friend_Filer_Sort_Button.Enabled = False     'ソート・ボタン
            End If
        End If

        ' This is reached on every path, so the index closed at the top of the handler is always
        ' shown again.
        dtFolder_Control_Reqest = "O"                       'インデックスオープン
        Call Friend_Main_Folder_Index_Form_Open()
        dtFolder_Form_Filer_Mode = "Close"
        '
    End Sub

    '
    '処理関数（ファイル名の降順）
    Private Sub _
        Friend_Filer_Sort_Name_Down_Proc()
        ' The key is stored before sorting, so the next menu build stars entry 1 even if the
        ' ranges turn out empty.
        dtFolder_Form_Button_Check = "Name D"
        ' Folders (dtFolder_Dir_Start_Entry to dtFolder_Dir_Ended_Entry) and files (the File
        ' range) are sorted separately, so the two blocks never mix. Entry numbers are 1-based
        ' while dtFolder_Data_Dmy is 0-based, hence each -1.
        If dtFolder_Dir_Entry > 0 Then                    'フォルダ名のソート
            ' This is an exchange sort: each position is compared with every later one and swapped
            ' when the pair is out of order, which takes n(n-1)/2 comparisons. A one-entry range
            ' (start equals end) runs no pass. The loop counters are shared fields, not locals, so
            ' they keep their last values afterwards.
            For dtFolder_Proc_Entry = dtFolder_Dir_Start_Entry To _
                                    dtFolder_Dir_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To _
                                    dtFolder_Dir_Ended_Entry
                    ' Swapping when the earlier name is greater puts the smallest name first.
                    ' Trace for b, a, c: at position 1, b>a swaps to give a, b, c, and a>c is
                    ' false. At position 2, b>c is false. The result is a, b, c. String > follows
                    ' the project's Option Compare setting.
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).File_Name > _
                       dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).File_Name Then

                        ' dtFolder_00_Dmy is a shared holding slot for the three-step swap, and it
                        ' still holds the last moved record after the routine ends.
                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = _
                                    dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If
        '
        If dtFolder_File_Entry > 0 Then                     'ファイル名のソート
            ' The file block gets the same pass. A block whose count is zero is skipped entirely
            ' by the guard above.
            For dtFolder_Proc_Entry = dtFolder_File_Start_Entry To _
                                    dtFolder_File_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To _
                                    dtFolder_File_Ended_Entry
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).File_Name > _
                       dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).File_Name Then

                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = _
                                    dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If
        '
    End Sub

    '処理関数（ファイル名の昇順）
    Private Sub _
        Friend_Filer_Sort_Name_Up_Proc()
        ' This mirrors the "Name D" routine with < in place of >, so the greatest name comes
        ' first. Trace for b, a, c: at position 1, b<a is false, then b<c swaps to give c, a, b.
        ' At position 2, a<b swaps to give c, b, a.
        dtFolder_Form_Button_Check = "Name U"
        If dtFolder_Dir_Entry > 0 Then                    'フォルダ名のソート
            For dtFolder_Proc_Entry = dtFolder_Dir_Start_Entry To _
                                    dtFolder_Dir_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To _
                                    dtFolder_Dir_Ended_Entry
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).File_Name < _
                       dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).File_Name Then

                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = _
                                    dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If
        '
        If dtFolder_File_Entry > 0 Then                     'ファイル名のソート
            For dtFolder_Proc_Entry = dtFolder_File_Start_Entry To _
                                    dtFolder_File_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To _
                                    dtFolder_File_Ended_Entry
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).File_Name < _
                       dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).File_Name Then

                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = _
                                    dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If
    End Sub

    '処理関数（アクセス日時の降順）
    Private Sub _
        Friend_Filer_Sort_Date_Down_Proc()
        ' This is the same exchange sort keyed on Ac_Date. The > test swaps when the earlier value
        ' is larger, so the smallest Ac_Date ends first within each block.
        dtFolder_Form_Button_Check = "Update D"
        '
        If dtFolder_Dir_Entry > 0 Then
            For dtFolder_Proc_Entry = dtFolder_Dir_Start_Entry To _
                                    dtFolder_Dir_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To _
                                    dtFolder_Dir_Ended_Entry
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Ac_Date > _
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).Ac_Date Then
                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = _
                                    dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If
        '
        If dtFolder_File_Entry > 0 Then
            For dtFolder_Proc_Entry = dtFolder_File_Start_Entry To _
                                    dtFolder_File_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To _
                                    dtFolder_File_Ended_Entry
                    ' Ties are not kept in their original order. Trace for keys 2a, 2b, 1: at
                    ' position 1, 2a>2b is false, then 2a>1 swaps to give 1, 2b, 2a. At position
                    ' 2, 2b>2a is false. The two equal keys end up reversed.
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Ac_Date > _
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).Ac_Date Then
                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = _
                                    dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If
        '
    End Sub

    '処理関数（アクセス日時の昇順）
    Private Sub _
        Friend_Filer_Sort_Date_Up_Proc()
        ' This stores "Update U", the key matched by menu entry 4, and reverses the comparison
        ' used by the "Update D" routine.
        dtFolder_Form_Button_Check = "Update U"
        '
        If dtFolder_Dir_Entry > 0 Then
            For dtFolder_Proc_Entry = dtFolder_Dir_Start_Entry To _
                                    dtFolder_Dir_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To _
                                    dtFolder_Dir_Ended_Entry
                    ' The key here is Ac_Date. Swapping when the earlier value is smaller leaves
                    ' the latest value first.
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Ac_Date < _
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).Ac_Date Then
                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = _
                                    dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If
        '
        If dtFolder_File_Entry > 0 Then
            For dtFolder_Proc_Entry = dtFolder_File_Start_Entry To _
                                    dtFolder_File_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To _
                                    dtFolder_File_Ended_Entry
                    ' The file block uses the same < test as the folder block above, so both
                    ' blocks end with the largest Ac_Date first.
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Ac_Date < _
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).Ac_Date Then
                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = _
                                    dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If
        '
    End Sub

    '処理関数（拡張子の降順）
    Private Sub _
        Friend_Filer_Sort_Kaku_Down_Proc()
        ' Extension sorts cover only the file block. Folders keep whatever order the previous sort
        ' left them in.
        dtFolder_Form_Button_Check = "Kaku D"
        ' With no files, the routine only records the key and changes nothing.
        If dtFolder_File_Entry > 0 Then
            For dtFolder_Proc_Entry = dtFolder_File_Start_Entry To _
                                dtFolder_File_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To _
                                dtFolder_File_Ended_Entry
                    ' Comparing File_Kaku with > puts the smallest extension first. Files with the
                    ' same extension keep no guaranteed relative order, as the tie trace in the
                    ' date routine shows.
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).File_Kaku > _
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).File_Kaku Then
                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = _
                                    dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If
    End Sub

    '処理関数（拡張子の昇順）
    Private Sub _
        Friend_Filer_Sort_Kaku_Up_Proc()
        ' This stores "Kaku U", and the < test puts the largest extension first. Trace for txt,
        ' doc, txt: at position 1, txt<doc and txt<txt are both false. At position 2, doc<txt
        ' swaps to give txt, txt, doc.
        dtFolder_Form_Button_Check = "Kaku U"
        If dtFolder_File_Entry > 0 Then
            For dtFolder_Proc_Entry = dtFolder_File_Start_Entry To _
                                dtFolder_File_Ended_Entry - 1
                For dtFolder_Loop_Entry = dtFolder_Proc_Entry + 1 To _
                                dtFolder_File_Ended_Entry
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).File_Kaku < _
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1).File_Kaku Then
                        dtFolder_00_Dmy = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1) = _
                                    dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1)
                        dtFolder_Data_Dmy(dtFolder_Loop_Entry - 1) = dtFolder_00_Dmy
                    End If
                Next
            Next
        End If
    End Sub

End Class
