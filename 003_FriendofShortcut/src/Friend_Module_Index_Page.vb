''' <summary>
''' Assigns the shared index entries to screen pages and to anchor-delimited groups, storing the
''' results in the shared dtIndex, dtPage and dtGroup arrays. Paging fills each page in turn until
''' its rows or its per-page count run out, giving each entry its Top, page and slot on that page.
''' Grouping closes a group only at an entry whose Anchor is "A". Both walk the entries with
''' dtIndex_Proc_Entry as the cursor to the first unassigned one.
''' </summary>
Module Friend_Module_Index_Page

    Sub Friend_Module_Index_Page()
        'ページに行と塔を設定
        'ページにインデックスをまとめる処理
        dtPage_Height = dcWindows_Max_Height - 2
        dtPage_Top = 2
        dtPage_Make_Status = "N"
        '変数
        dtIndex_Proc_Entry = 1
        dtPage_Last_Entry = 0
        For dtPage_Proc_Entry = 1 To dtPage_Max_Entry
            '初期処理
            dtPage(dtPage_Proc_Entry - 1).Entry = dtPage_Proc_Entry
            dtPage(dtPage_Proc_Entry - 1).Status = "N"
            dtPage(dtPage_Proc_Entry - 1).Top = dtPage_Top
            dtPage(dtPage_Proc_Entry - 1).Height = dtPage_Height
            dtPage(dtPage_Proc_Entry - 1).Name = ""
            dtPage(dtPage_Proc_Entry - 1).Start_Entry = 0
            dtPage(dtPage_Proc_Entry - 1).Ended_Entry = 0
            dtPage(dtPage_Proc_Entry - 1).Use_Entry = 0
            dtPage_Next_Top = dtPage(dtPage_Proc_Entry - 1).Top
            For dtIndex_Entry = dtIndex_Proc_Entry To dtIndex_Last_Entry
                ' An entry fits only while the page has fewer than dtPage_Index_Max_Entry entries
                ' and the entry's bottom stays within dtPage_Height; an entry taller than
                ' dtPage_Height - 2 never fits, so all later pages stay empty and the status
                ' becomes "O".
                If dtPage(dtPage_Proc_Entry - 1).Use_Entry < dtPage_Index_Max_Entry And dtPage_Height >= dtIndex(dtIndex_Entry - 1).Height + dtPage_Next_Top Then
                    '項目追加
                    dtIndex(dtIndex_Entry - 1).Top = dtPage_Next_Top
                    dtPage_Next_Top = dtPage_Next_Top + dtIndex(dtIndex_Entry - 1).Height
                    '最初か？
                    If dtPage(dtPage_Proc_Entry - 1).Status = "A" Then
                        dtPage(dtPage_Proc_Entry - 1).Ended_Entry = dtIndex_Entry '終了項目設定
                        dtPage(dtPage_Proc_Entry - 1).Use_Entry += 1 '利用カウント
                        dtIndex(dtIndex_Entry - 1).Page = dtPage(dtPage_Proc_Entry - 1).Entry 'ページ設定
                        dtIndex(dtIndex_Entry - 1).Page_Entry = dtPage(dtPage_Proc_Entry - 1).Use_Entry 'ページ項目設定
                    Else
                        dtPage_Last_Entry = dtPage_Proc_Entry
                        dtPage(dtPage_Proc_Entry - 1).Status = "A"
                        dtPage(dtPage_Proc_Entry - 1).Start_Entry = dtIndex_Entry   '開始項目設定
                        dtPage(dtPage_Proc_Entry - 1).Ended_Entry = dtIndex_Entry '終了項目設定
                        dtPage(dtPage_Proc_Entry - 1).Use_Entry = 1   '利用カウント
                        dtPage(dtPage_Proc_Entry - 1).Name = dtIndex(dtIndex_Entry - 1).File_Name   '名称設定
                        dtIndex(dtIndex_Entry - 1).Page = dtPage(dtPage_Proc_Entry - 1).Entry 'ページ設定
                        dtIndex(dtIndex_Entry - 1).Page_Entry = dtPage(dtPage_Proc_Entry - 1).Use_Entry 'ページ項目設定
                    End If
                Else
                    ' The entry that did not fit is not consumed; the next page starts with it.
                    dtIndex_Proc_Entry = dtIndex_Entry
                    Exit For
                End If
                dtIndex_Proc_Entry = dtIndex_Entry 'ページャー出力可能?
                ' With option 10 set to 1, an entry whose Anchor is "A" ends the page even with
                ' room left, and the cursor moves past it.
                Select Case dtOption_Select_10
                    Case 0
                    Case 1
                        If dtIndex(dtIndex_Entry - 1).Anchor = "A" Then
                            dtIndex_Proc_Entry += 1
                            Exit For
                        End If
                End Select
            Next
            ' A completed inner loop leaves dtIndex_Entry one past dtIndex_Last_Entry, which ends
            ' paging; an early Exit For leaves it on an entry, so the next page is tried.
            If dtIndex_Entry > dtIndex_Last_Entry Then
                Exit For
            End If
        Next
        ' Entries still unplaced after dtPage_Max_Entry pages mark the result "O".
        If dtIndex_Entry <= dtIndex_Last_Entry Then
            dtPage_Make_Status = "O"
        End If
    End Sub

    Sub Friend_Module_Index_Group()
        'グループ設定
        '開始項目
        '〇グループインデックス開始項目設定 
        dtIndex_Proc_Entry = 1					'処理項目
        ' Groups have no size or count limit; a group closes only at an anchored entry or when the
        ' entries run out.
        dtGroup_Last_Entry = 0					'最終項目
        '〇グループインデックス部分処理
        For dtGroup_Entry = 1 To dtGroup_Max_Entry
            '初期処理
            dtGroup(dtGroup_Entry - 1).Group = dtGroup_Entry			'グループ
            dtGroup(dtGroup_Entry - 1).Status = "N"					'状況
            dtGroup(dtGroup_Entry - 1).Index_Use_Entry = 0	'項目数
            For dtIndex_Entry = dtIndex_Proc_Entry To dtIndex_Last_Entry
                '〇グループ設定部分
                dtGroup_Last_Entry = dtGroup_Entry						 '最終項目
                Select Case dtGroup(dtGroup_Entry - 1).Status		 '状況
                    Case "N"   '初期
                        dtGroup(dtGroup_Entry - 1).Status = "A"  '状況
                        dtGroup(dtGroup_Entry - 1).Index_Start_Entry = dtIndex_Entry		'開始項目
                        dtGroup(dtGroup_Entry - 1).Index_Ended_Entry = dtIndex_Entry		'終了項目
                        dtGroup(dtGroup_Entry - 1).Index_Use_Entry = 1		'項目カウント
                    Case "A"   '対象
                        dtGroup(dtGroup_Entry - 1).Index_Ended_Entry = dtIndex_Entry '終了項目
                        dtGroup(dtGroup_Entry - 1).Index_Use_Entry += 1 '項目カウント
                End Select
                dtIndex(dtIndex_Entry - 1).Group = dtGroup_Entry								 'インデックス設定（グループ）
                dtIndex(dtIndex_Entry - 1).Group_Entry = dtGroup(dtGroup_Entry - 1).Index_Use_Entry 'インデックス設定（項目）
                dtIndex_Proc_Entry = dtIndex_Entry											 '処理開始設定
                If dtIndex(dtIndex_Entry - 1).Anchor = "A" Then  '終端チェック
                    dtIndex_Proc_Entry += 1
                    Exit For
                End If
            Next
            ' If dtGroup_Max_Entry groups are used first, later entries keep their previous Group
            ' values and no overflow status is set.
            If dtIndex_Entry > dtIndex_Last_Entry Then  '終端チェック
                Exit For
            End If
        Next
    End Sub
End Module
