''' <summary>
''' Keeps three shared entry tables (dtIndex_Mast, dtIndex_History and dtIndex_Windows) in step with
''' a working table, dtIndex, and picks the table by dcProgram_Index_Proc_Mode.
''' Friend_Module_Index_Initilaize builds the template dtIndex_Init and stamps it over every master
''' slot. Friend_Module_Proc_Index_Copy loads the chosen table into dtIndex, and
''' Friend_Module_Proc_Index_Save writes dtIndex back, dropping entries whose Status is "Z" and
''' renumbering the rest. The update routines handle one entry at a time through the shared record
''' dtIndex_Param: each loads an entry, calls helpers that edit only dtIndex_Param, then stores it
''' back.
''' </summary>
Module Friend_Module_Index_Access
    ''' <summary>
    ''' Clamps the width option, derives the index width and fills every slot up to
    ''' dtIndex_Mast_Max_Entry, not just the used ones, so it must run before the master table is
    ''' read.
    ''' </summary>
    Public Sub Friend_Module_Index_Initilaize()
        '----------------------------------------------------------
        '   ボタン初期設定
        '----------------------------------------------------------
        Select Case dtOption_Non_Use_Width
            ' Only these five widths are accepted as they stand.
            Case 100, 150, 200, 250, 300
                'OK
                dtIndex_Not_Use.Index_Button_Width = dtOption_Non_Use_Width

            ' Any other stored value, including 0, falls back to 100. The option variable itself
            ' is rewritten, so later readers of dtOption_Non_Use_Width also see the corrected
            ' value.
            Case Else
                dtOption_Non_Use_Width = 100
                dtIndex_Not_Use.Index_Button_Width = dtOption_Non_Use_Width

        End Select

        ' Index width is the button width plus a fixed 24 pixels; for example, 150 gives 174. This
        ' line must follow the Select so that it uses the clamped width.
        dtIndex_Not_Use.Index_Width = dtIndex_Not_Use.Index_Button_Width + 24

        ' Every field of dtIndex_Init is set here, so assigning the template to a slot in the loop
        ' below gives a fully defined entry.
        dtIndex_Init.Entry = 0          '通し番号
        dtIndex_Init.Page = 0           'ページ番号
        dtIndex_Init.Page_Entry = 0     'ページ内番号
        dtIndex_Init.Group = 0          '行番号
        dtIndex_Init.Group_Entry = 0    '行内番号

        dtIndex_Init.Top = 0            '天 pixel
        dtIndex_Init.Left = 0           '左 pixel
        ' Height and, below, Index_Type come from dtIndex_Not_Use fields that this method does not
        ' set, so those fields must already hold values before the call.
        dtIndex_Init.Height = dtIndex_Not_Use.Index_Height          '高さ pixel
        dtIndex_Init.Width = dtIndex_Not_Use.Index_Width            '幅   pixel
        dtIndex_Init.Button_Width = dtIndex_Not_Use.Index_Button_Width '幅   pixel

        dtIndex_Init.Check = " "        'チェック(D)
        dtIndex_Init.Anchor = "N"       'アンカー(Anchor)
        dtIndex_Init.Mode = "T"        '機能(T)

        dtIndex_Init.Index_Type = dtIndex_Not_Use.Index_Type        'ボタン高さタイプ
        ' Status "N" matters elsewhere in this module: the font update loops skip entries with
        ' Status "N" or "Z", and the save routine drops "Z" entries.
        dtIndex_Init.Status = "N"       'ステータス(orNot Use,  Z:削除済み　Windows登録用)
        dtIndex_Init.ID = "N"           'ID(Not Use)

        dtIndex_Init.Line_Mode = "F"    'ファイル表示(F)
        dtIndex_Init.Path = ""          'パス
        dtIndex_Init.Dir = ""           'ディレクトリ
        dtIndex_Init.Name = ""          'ファイル名（拡張子は除く）
        dtIndex_Init.Text_Count = 0     '表示文字数(master作成時)
        dtIndex_Init.File_Name = ""     'ファイル名（拡張子を含む）
        dtIndex_Init.File_Kaku = ""     'ファイル名（拡張子のみ）
        dtIndex_Init.Size = ""          'バイト数
        dtIndex_Init.Access_Date = ""   'アクセス日付
        dtIndex_Init.Write_Date = ""    '書き込日付

        dtIndex_Init.Comment_Line = "N" 'マウスカーソル表示(Y:コメント行、N:ライン行)
        dtIndex_Init.Fuka_Line = "Y"  'コメント行の場合のライン操作
        dtIndex_Init.Image_ID = "N"     'アイコンイメージファイル識別(Y)
        dtIndex_Init.Image_Number = 0   'アイコンイメージファイル格納位置（0-0-)
        dtIndex_Init.Color_Mode = "N"   'カラー固定(Y)
        dtIndex_Init.Color_B_No = 0     '背景色
        dtIndex_Init.Color_F_No = 0     '前景色

        '----------------------------------------------------------
        '   Indexエリア初期化
        '----------------------------------------------------------
        For dtIndex_Entry = 1 To dtIndex_Mast_Max_Entry
            ' Slots are 0-based while Entry numbers are 1-based, so slot k-1 holds Entry k; for
            ' example, slot 0 gets Entry 1.
            dtIndex_Mast(dtIndex_Entry - 1) = dtIndex_Init
            dtIndex_Mast(dtIndex_Entry - 1).Entry = dtIndex_Entry
            ' After the template copy, ID is overridden to "X" in each slot, so the template's ID
            ' of "N" is not what the master slots hold.
            dtIndex_Mast(dtIndex_Entry - 1).ID = "X"
        Next

    End Sub
    ''' <summary>
    ''' Resets the working count and the anchor counter, then copies the table chosen by
    ''' dcProgram_Index_Proc_Mode into dtIndex. A mode other than "Mast", "History" or "Windows"
    ''' copies nothing and leaves both counters at 0.
    ''' </summary>
    Public Sub Friend_Module_Proc_Index_Copy()
        '----------------------------------------------------------
        '   Index内容退避処理（保存処理時のみ使用）
        '----------------------------------------------------------
        dtIndex_Last_Entry = 0
        ' The count of entries whose Anchor is "A" is rebuilt from zero on each call, counting
        ' only entries copied in this pass.
        dtGroup_Anchor_Entry = 0

        Select Case dcProgram_Index_Proc_Mode

            Case "Mast"
                '------------------------------------------------------
                '   Master退避処理
                '------------------------------------------------------
                For dtIndex_Entry = 1 To dtIndex_Mast_Last_Entry
                    ' Each copied entry is renumbered to its position, with Check cleared and Mode
                    ' reset to "T", so the working table always starts with the same Check and
                    ' Mode values.
                    dtIndex(dtIndex_Entry - 1) = dtIndex_Mast(dtIndex_Entry - 1)
                    dtIndex(dtIndex_Entry - 1).Entry = dtIndex_Entry     '通し番号

                    dtIndex(dtIndex_Entry - 1).Check = " "
                    dtIndex(dtIndex_Entry - 1).Mode = "T"
                    If dtIndex(dtIndex_Entry - 1).Anchor = "A" Then
                        dtGroup_Anchor_Entry += 1
                    End If
                    ' Tracks the last copied position. After the loop it equals the source table's
                    ' count, or stays 0 when that table is empty.
                    dtIndex_Last_Entry = dtIndex_Entry
                Next

            Case "History"
                '------------------------------------------------------
                '   History退避処理
                '------------------------------------------------------
                For dtIndex_Entry = 1 To dtIndex_History_Use_Entry
                    ' The history table's count is held in dtIndex_History_Use_Entry rather than
                    ' in a Last_Entry variable like the other two tables.
                    dtIndex(dtIndex_Entry - 1) = dtIndex_History(dtIndex_Entry - 1)
                    dtIndex(dtIndex_Entry - 1).Entry = dtIndex_Entry     '通し番号

                    dtIndex(dtIndex_Entry - 1).Check = " "
                    dtIndex(dtIndex_Entry - 1).Mode = "T"
                    If dtIndex(dtIndex_Entry - 1).Anchor = "A" Then
                        dtGroup_Anchor_Entry += 1
                    End If
                    dtIndex_Last_Entry = dtIndex_Entry
                Next

            Case "Windows"
                '------------------------------------------------------
                '   Windows退避処理
                '------------------------------------------------------
                For dtIndex_Entry = 1 To dtIndex_Windows_Last_Entry
                    ' Same steps as the master branch, with dtIndex_Windows_Last_Entry bounding
                    ' the copy.
                    dtIndex(dtIndex_Entry - 1) = dtIndex_Windows(dtIndex_Entry - 1)
                    dtIndex(dtIndex_Entry - 1).Entry = dtIndex_Entry     '通し番号

                    dtIndex(dtIndex_Entry - 1).Check = " "
                    dtIndex(dtIndex_Entry - 1).Mode = "T"
                    If dtIndex(dtIndex_Entry - 1).Anchor = "A" Then
                        dtGroup_Anchor_Entry += 1
                    End If
                    dtIndex_Last_Entry = dtIndex_Entry
                Next

        End Select

    End Sub
    ''' <summary>
    ''' Reverses Friend_Module_Proc_Index_Copy: it writes dtIndex entries 1 to dtIndex_Last_Entry
    ''' back into the table chosen by dcProgram_Index_Proc_Mode, compacting as it goes. The target
    ''' count is reset first, so old slots past the new count stay in the array but fall outside the
    ''' used range.
    ''' </summary>
    Public Sub Friend_Module_Proc_Index_Save()
        '----------------------------------------------------------
        '   Index内容保存処理
        '----------------------------------------------------------
        Select Case dcProgram_Index_Proc_Mode

            Case "Mast"
                '------------------------------------------------------
                '   Master保存処理
                '------------------------------------------------------
                dtIndex_Mast_Last_Entry = 0

                For dtIndex_Entry = 1 To dtIndex_Last_Entry
                    ' Entries with Status "Z" are skipped and not counted, so later entries shift
                    ' down. For example, with 4 working entries where the second is "Z", the
                    ' master ends with 3 entries numbered 1 to 3.
                    If dtIndex(dtIndex_Entry - 1).Status = "Z" Then
                        'NOP
                    Else
                        ' The count is advanced before it is used, so it serves as the 1-based
                        ' Entry number, and the count minus one gives the 0-based slot.
                        dtIndex_Mast_Last_Entry = dtIndex_Mast_Last_Entry + 1   '格納エントリ番号

                        dtIndex_Mast(dtIndex_Mast_Last_Entry - 1) = dtIndex(dtIndex_Entry - 1)
                        dtIndex_Mast(dtIndex_Mast_Last_Entry - 1).Entry = dtIndex_Mast_Last_Entry     '通し番号

                        dtIndex_Mast(dtIndex_Mast_Last_Entry - 1).Check = " "
                        dtIndex_Mast(dtIndex_Mast_Last_Entry - 1).Mode = "T"
                    End If

                Next

            Case "History"
                '------------------------------------------------------
                '   History保存処理
                '------------------------------------------------------
                dtIndex_History_Use_Entry = 0

                For dtIndex_Entry = 1 To dtIndex_Last_Entry
                    If dtIndex(dtIndex_Entry - 1).Status = "Z" Then
                        'NOP
                    Else
                        ' Same compaction as the master branch, counted in
                        ' dtIndex_History_Use_Entry.
                        dtIndex_History_Use_Entry = dtIndex_History_Use_Entry + 1   '格納エントリ番号

                        dtIndex_History(dtIndex_History_Use_Entry - 1) = dtIndex(dtIndex_Entry - 1)
                        dtIndex_History(dtIndex_History_Use_Entry - 1).Entry = dtIndex_History_Use_Entry   '通し番号

                        dtIndex_History(dtIndex_History_Use_Entry - 1).Check = " "
                        dtIndex_History(dtIndex_History_Use_Entry - 1).Mode = "T"
                    End If

                Next

            Case "Windows"
                '------------------------------------------------------
                '   Windows保存処理
                '------------------------------------------------------
                dtWindows_List_Entry = 0

                For dtIndex_Entry = 1 To dtIndex_Last_Entry
                    If dtIndex(dtIndex_Entry - 1).Status = "Z" Then
                        'NOP
                    Else
                        ' Unlike the other two branches, this one counts in dtWindows_List_Entry
                        ' during the loop and stores the total in dtIndex_Windows_Last_Entry only
                        ' after the loop ends.
                        dtWindows_List_Entry = dtWindows_List_Entry + 1   '格納エントリ番号

                        dtIndex_Windows(dtWindows_List_Entry - 1) = dtIndex(dtIndex_Entry - 1)
                        dtIndex_Windows(dtWindows_List_Entry - 1).Entry = dtWindows_List_Entry     '通し番号

                        dtIndex_Windows(dtWindows_List_Entry - 1).Check = " "
                        dtIndex_Windows(dtWindows_List_Entry - 1).Mode = "T"
                    End If

                Next
                dtIndex_Windows_Last_Entry = dtWindows_List_Entry

        End Select

    End Sub
    ''' <summary>
    ''' Reapplies the current options to each used entry of all three tables. Master entries also
    ''' take Line_Mode, Comment_Line and Fuka_Line from the options and go through
    ''' Friend_Module_New_Index_Button_Make. History and Windows entries only have Index_Type and
    ''' Height refreshed.
    ''' </summary>
    Public Sub Friend_Module_Index_All_Update()
        '----------------------------------------------------------
        ' 用　途：　Master内容変更処理（ドロップボタン等の大きさを変えた場合）
        ' 注意点：　ドロップボタン初期化後、複写すること
        '          　但し、ボタン幅も同時に設定する（Not Use 対応) 新規内容で上書き
        '----------------------------------------------------------
        '---------------------------------------------------
        '   Master Update
        '---------------------------------------------------
        For dtIndex_Entry = 1 To dtIndex_Mast_Last_Entry

            ' dtIndex_Param must hold the entry before the helpers run, because
            ' Friend_Module_Index_Font_Update reads and writes only that shared record.
            dtIndex_Param = dtIndex_Mast(dtIndex_Entry - 1)
            Call Friend_Module_Index_Font_Update()


            ' Values of dtOption_Select_12 outside 0 to 2 leave the entry's existing Line_Mode
            ' unchanged.
            Select Case dtOption_Select_12
                Case 0
                    dtIndex_Param.Line_Mode = "F"

                Case 1
                    dtIndex_Param.Line_Mode = "D"

                Case 2
                    dtIndex_Param.Line_Mode = "P"

            End Select

            Select Case dtOption_Select_27
                Case 0
                    dtIndex_Param.Comment_Line = "N"

                Case 1
                    dtIndex_Param.Comment_Line = "Y"

            End Select

            ' The mapping is inverted compared with dtOption_Select_27: 0 gives "Y" and 1 gives
            ' "N". Any other value leaves Fuka_Line as it was.
            Select Case dtOption_Select_28
                Case 0
                    dtIndex_Param.Fuka_Line = "Y"

                Case 1
                    dtIndex_Param.Fuka_Line = "N"

            End Select

            Call Friend_Module_New_Index_Button_Make()


            ' Storing dtIndex_Param back is what keeps this entry's changes, because the next pass
            ' of the loop overwrites dtIndex_Param.
            dtIndex_Mast(dtIndex_Entry - 1) = dtIndex_Param

        Next
        '---------------------------------------------------
        '   History Update
        '---------------------------------------------------
        For dtIndex_Entry = 1 To dtIndex_History_Use_Entry

            ' History entries get only the size type and height from
            ' Friend_Module_Index_Font_Update; their line and comment settings are not touched.
            dtIndex_Param = dtIndex_History(dtIndex_Entry - 1)
            Call Friend_Module_Index_Font_Update()

            dtIndex_History(dtIndex_Entry - 1) = dtIndex_Param

        Next
        '---------------------------------------------------
        '   Windows Update
        '---------------------------------------------------
        For dtIndex_Entry = 1 To dtIndex_Windows_Last_Entry

            dtIndex_Param = dtIndex_Windows(dtIndex_Entry - 1)
            Call Friend_Module_Index_Font_Update()

            dtIndex_Windows(dtIndex_Entry - 1) = dtIndex_Param

        Next
    End Sub
    ''' <summary>
    ''' Sets dtIndex_Param.Index_Type from dtOption_Select_04, then sets Height from a four-by-three
    ''' set of options chosen by that type and by dtOption_Select_25. Out-of-range option values are
    ''' reset to 0 in the shared option variables themselves, so one call also corrects the setting
    ''' for later calls.
    ''' </summary>
    Public Sub Friend_Module_Index_Font_Update()
        '----------------------------------------------------------
        ' 用　途：　Index内容変更処理（ドロップボタン等の大きさを変えた場合）
        ' 注意点：　ドロップボタン初期化後、複写すること
        '          　但し、ボタン幅も同時に設定する（Not Use 対応) 新規内容で上書き
        '----------------------------------------------------------
        '---------------------------------------------------
        '   見出しサイズ
        '---------------------------------------------------
        Select Case dtOption_Select_04
            Case 0
                dtIndex_Param.Index_Type = "S"
            Case 1
                dtIndex_Param.Index_Type = "M"
            Case 2
                dtIndex_Param.Index_Type = "L"
            Case 3
                dtIndex_Param.Index_Type = "X"
            Case Else
                dtOption_Select_04 = 0
                dtIndex_Param.Index_Type = "S"
        End Select

        '  Set。値をセットする
        Select Case dtIndex_Param.Index_Type
            ' For example, type "M" with dtOption_Select_25 = 1 takes its Height from
            ' dtOption_Select_86. Within each type, the three choices are four option numbers
            ' apart.
            Case "S"
                '  Smallの設定
                Select Case dtOption_Select_25
                    Case 0 : dtIndex_Param.Height = dtOption_Select_81
                    Case 1 : dtIndex_Param.Height = dtOption_Select_85
                    Case 2 : dtIndex_Param.Height = dtOption_Select_89
                    Case Else : dtOption_Select_25 = 0 : dtIndex_Param.Height = dtOption_Select_81
                End Select
            Case "M"
                '  Mediumの設定
                Select Case dtOption_Select_25
                    Case 0 : dtIndex_Param.Height = dtOption_Select_82
                    Case 1 : dtIndex_Param.Height = dtOption_Select_86
                    Case 2 : dtIndex_Param.Height = dtOption_Select_90
                    Case Else : dtOption_Select_25 = 0 : dtIndex_Param.Height = dtOption_Select_82
                End Select
            Case "L"
                '  Largeの設定
                Select Case dtOption_Select_25
                    Case 0 : dtIndex_Param.Height = dtOption_Select_83
                    Case 1 : dtIndex_Param.Height = dtOption_Select_87
                    Case 2 : dtIndex_Param.Height = dtOption_Select_91
                    Case Else : dtOption_Select_25 = 0 : dtIndex_Param.Height = dtOption_Select_83
                End Select
            Case "X"
                Select Case dtOption_Select_25
                    Case 0 : dtIndex_Param.Height = dtOption_Select_84
                    Case 1 : dtIndex_Param.Height = dtOption_Select_88
                    Case 2 : dtIndex_Param.Height = dtOption_Select_92
                    Case Else : dtOption_Select_25 = 0 : dtIndex_Param.Height = dtOption_Select_84
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Unlike Friend_Module_Index_All_Update, this keeps each entry's existing Index_Type and also
    ''' recomputes Button_Width and Text_Count. Entries with Status "N" or "Z" are written back
    ''' unchanged.
    ''' </summary>
    Public Sub Friend_Module_Master_Index_Font_Update()
        '----------------------------------------------------------
        '   Master変換処理
        '----------------------------------------------------------
        For dtIndex_Entry = 1 To dtIndex_Mast_Last_Entry
            dtIndex_Param = dtIndex_Mast(dtIndex_Entry - 1)

            ' Friend_Module_Master_Index_Font_Update_Sub repeats this Status check, but
            ' Friend_Module_Master_Index_Widt_Text_Count_Update has none. This test is therefore
            ' what keeps unused and deleted entries from having their width changed.
            If dtIndex_Param.Status = "N" Or dtIndex_Param.Status = "Z" Then
                'NOP
            Else
                Call Friend_Module_Master_Index_Font_Update_Sub()
                Call Friend_Module_Master_Index_Widt_Text_Count_Update()

            End If
            dtIndex_Mast(dtIndex_Entry - 1) = dtIndex_Param

        Next
    End Sub
    ''' <summary>
    ''' Same load, convert and store cycle as the master routine, bounded by
    ''' dtIndex_Windows_Last_Entry.
    ''' </summary>
    Public Sub Friend_Module_Windows_Index_Font_Update()
        '----------------------------------------------------------
        '   Windows変換処理
        '----------------------------------------------------------
        For dtIndex_Entry = 1 To dtIndex_Windows_Last_Entry
            dtIndex_Param = dtIndex_Windows(dtIndex_Entry - 1)

            If dtIndex_Param.Status = "N" Or dtIndex_Param.Status = "Z" Then
                'NOP
            Else
                Call Friend_Module_Master_Index_Font_Update_Sub()
                Call Friend_Module_Master_Index_Widt_Text_Count_Update()

            End If
            dtIndex_Windows(dtIndex_Entry - 1) = dtIndex_Param

        Next
    End Sub
    ''' <summary>
    ''' Same cycle again, bounded by dtIndex_History_Use_Entry.
    ''' </summary>
    Public Sub Friend_Module_History_Index_Font_Update()
        '----------------------------------------------------------
        '   History変換処理
        '----------------------------------------------------------
        For dtIndex_Entry = 1 To dtIndex_History_Use_Entry
            dtIndex_Param = dtIndex_History(dtIndex_Entry - 1)

            If dtIndex_Param.Status = "N" Or dtIndex_Param.Status = "Z" Then
                'NOP
            Else
                Call Friend_Module_Master_Index_Font_Update_Sub()
                Call Friend_Module_Master_Index_Widt_Text_Count_Update()

            End If
            dtIndex_History(dtIndex_Entry - 1) = dtIndex_Param

        Next
    End Sub
    ''' <summary>
    ''' Recomputes Height from the entry's current Index_Type and dtOption_Select_25, without
    ''' consulting dtOption_Select_04, so a per-entry type chosen earlier is preserved.
    ''' </summary>
    Public Sub Friend_Module_Master_Index_Font_Update_Sub()
        '----------------------------------------------------------
        '   Index変換処理
        '----------------------------------------------------------
        Select Case dtIndex_Param.Status

            Case "N"
                'NOP

            Case "Z"
                'NOP

            Case Else
                '---------------------------------------------------
                '   見出しサイズ
                '---------------------------------------------------
                '  Set。値をセットする
                Select Case dtIndex_Param.Index_Type
                    Case "S"
                        '  Smallの設定
                        Select Case dtOption_Select_25
                            Case 0 : dtIndex_Param.Height = dtOption_Select_81
                            Case 1 : dtIndex_Param.Height = dtOption_Select_85
                            Case 2 : dtIndex_Param.Height = dtOption_Select_89
                            Case Else : dtOption_Select_25 = 0 : dtIndex_Param.Height = dtOption_Select_81
                        End Select
                    Case "M"
                        '  Mediumの設定
                        Select Case dtOption_Select_25
                            Case 0 : dtIndex_Param.Height = dtOption_Select_82
                            Case 1 : dtIndex_Param.Height = dtOption_Select_86
                            Case 2 : dtIndex_Param.Height = dtOption_Select_90
                            Case Else : dtOption_Select_25 = 0 : dtIndex_Param.Height = dtOption_Select_82
                        End Select
                    Case "L"
                        '  Largeの設定
                        Select Case dtOption_Select_25
                            Case 0 : dtIndex_Param.Height = dtOption_Select_83
                            Case 1 : dtIndex_Param.Height = dtOption_Select_87
                            Case 2 : dtIndex_Param.Height = dtOption_Select_91
                            Case Else : dtOption_Select_25 = 0 : dtIndex_Param.Height = dtOption_Select_83
                        End Select
                    Case "X"
                        Select Case dtOption_Select_25
                            Case 0 : dtIndex_Param.Height = dtOption_Select_84
                            Case 1 : dtIndex_Param.Height = dtOption_Select_88
                            Case 2 : dtIndex_Param.Height = dtOption_Select_92
                            Case Else : dtOption_Select_25 = 0 : dtIndex_Param.Height = dtOption_Select_84
                        End Select

                    ' Any other Index_Type, including an empty one, is rewritten to "S", so the
                    ' stored type matches the small height the entry receives.
                    Case Else
                        dtIndex_Param.Index_Type = "S"
                        '  Smallの設定
                        Select Case dtOption_Select_25
                            Case 0 : dtIndex_Param.Height = dtOption_Select_81
                            Case 1 : dtIndex_Param.Height = dtOption_Select_85
                            Case 2 : dtIndex_Param.Height = dtOption_Select_89
                            Case Else : dtOption_Select_25 = 0 : dtIndex_Param.Height = dtOption_Select_81
                        End Select

                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Sets Button_Width to the Width of the first dtFont row that is at least the current
    ''' Button_Width, and takes Text_Count from that row's column picked by dtOption_Select_25.
    ''' Because the first match wins, the smallest fitting width is chosen only when rows are
    ''' ordered by ascending Width.
    ''' </summary>
    Public Sub Friend_Module_Master_Index_Widt_Text_Count_Update()
        '----------------------------------------------------------
        '   Index変換処理
        '----------------------------------------------------------
        '----------------------------------------------------------
        '   見出しボタン最大幅検索
        '----------------------------------------------------------

        For dtFont_Dara_Entry = 1 To dtFont_Dara_Max_Entry

            ' For example, with row widths 80, 120 and 160 and a Button_Width of 100, the loop
            ' stops at the second row and Button_Width becomes 120.
            If dtFont(dtFont_Dara_Entry - 1).Width >= dtIndex_Param.Button_Width Then
                Exit For

            End If

        Next

        ' When no row is wide enough, the For loop ends with its counter one past
        ' dtFont_Dara_Max_Entry, which is what this test detects. The last row is then used; with
        ' the widths above, a Button_Width of 200 becomes 160.
        If dtFont_Dara_Entry > dtFont_Dara_Max_Entry Then
            dtIndex_Param.Button_Width = dtFont(dtFont_Dara_Max_Entry - 1).Width   '固有ボタン

            Select Case dtOption_Select_25
                Case 0
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090

                Case 1
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_095

                Case 2
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_100

                Case Else
                    dtOption_Select_25 = 0
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
            End Select

            ' Leaving here keeps the code below from indexing dtFont with the counter that has run
            ' one past the end.
            Exit Sub
        End If

        ' Reached only after a match; Exit For leaves dtFont_Dara_Entry on the matching row.
        dtIndex_Param.Button_Width = dtFont(dtFont_Dara_Entry - 1).Width   '固有ボタン

        Select Case dtOption_Select_25
            Case 0
                dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090

            Case 1
                dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_095

            Case 2
                dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_100

            ' Any other dtOption_Select_25 value falls back to the Font_090 column and resets the
            ' option to 0, matching how the height routines handle the same option.
            Case Else
                dtOption_Select_25 = 0
                dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
        End Select

    End Sub

End Module
