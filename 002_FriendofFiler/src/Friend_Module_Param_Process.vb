''' <summary>
''' Lays out and labels index buttons by working on one shared record, dtIndex_Param, which callers
''' load from the dtIndex array and store back, as Friend_Module_Copy_Index_All_Image_Check does for
''' every slot. Friend_Module_Master_Sub_Index_Botton_Size_Check picks a button height from the size
''' table filled by Friend_Module_Master_Index_Height_Size_Make and a Text_Count byte budget from
''' the dtFont table. Friend_Module_Index_Sub_Button_Text_Check then reads that Text_Count to cut
''' file names, folders and paths into four button lines measured in Shift-JIS bytes, so the size
''' step has to have run first. Other routines write checked folder entries into a timestamped
''' request file and fill the dtIndex_Init template for an unused slot.
''' </summary>
Module Friend_Module_Param_Process
#Region "ボタンのテキストレベルで再処理"
    ''' <summary>
    ''' 各ボタンのテキスト・サイズ再設定
    ''' </summary>
    Public Sub Friend_Module_Copy_Index_All_Image_Check()

        'Index Button 設定イメージの展開
        For dtIndex_Entry = 1 To dtIndex_Last_Entry
            ' Walks slots 1 to dtIndex_Last_Entry with a 1-based counter over the 0-based dtIndex
            ' array; each record is loaded into dtIndex_Param because the text routine reads and
            ' writes only that shared variable.
            dtIndex_Param = dtIndex(dtIndex_Entry - 1)
            ' Slots with Status N or Z keep their button text untouched; every other slot has its
            ' four button lines rebuilt.
            If dtIndex_Param.Status = "N" Or dtIndex_Param.Status = "Z" Then

            Else
                ' Uses the Text_Count already stored in the record, so a new button width or size
                ' option only changes the text after the size check has stored a new budget.
                Friend_Module_Index_Sub_Button_Text_Check()
            End If
            ' Stores the working record back into the same array slot so the rebuilt button lines
            ' reach dtIndex.
            dtIndex(dtIndex_Entry - 1) = dtIndex_Param
        Next

    End Sub
    ''' <summary>
    ''' ボタンの高さ調整
    ''' </summary>
    Public Sub Friend_Module_Master_Sub_Index_Botton_Size_Check()

        'ボタンの高さ調整
        If dtIndex_Param.Status = "N" Or dtIndex_Param.Status = "Z" Then
            ' Status N or Z marks a slot shown as unused: its size comes from the dtIndex_Not_Use
            ' defaults instead of the option tables, and no Text_Count is computed.
            dtIndex_Param.Height = dtIndex_Not_Use.Index_Height
            dtIndex_Param.Button_Width = dtIndex_Not_Use.Index_Button_Width
            ' The outer width is the button width plus a fixed 24; a button width of 200 gives a
            ' Width of 224.
            dtIndex_Param.Width = dtIndex_Param.Button_Width + 24
        Else
            ' Refreshes dtOption_Select_05, 06 and 07 from dtOption_Select_25 first, so the Select
            ' below never reads stale heights; with setting 1 and Index_Type M the height becomes
            ' 58.
            Friend_Module_Master_Index_Height_Size_Make()
            Select Case dtIndex_Param.Index_Type

                Case "M"
                    dtIndex_Param.Height = dtOption_Select_06
                Case "L"
                    dtIndex_Param.Height = dtOption_Select_07
                Case "S"
                    dtIndex_Param.Height = dtOption_Select_05
                Case Else
                    ' An unknown type is rewritten to S and given the small height, so later code
                    ' only meets S, M or L.
                    dtIndex_Param.Index_Type = "S"
                    dtIndex_Param.Height = dtOption_Select_05

            End Select

            ' Searches the width table for the row whose Width is at most Button_Width while the
            ' next row's Width is greater. The test reads dtFont(dtFont_Dara_Entry), so the table
            ' needs an element at index dtFont_Dara_Max_Entry. If Button_Width lies between
            ' dtFont(2).Width and dtFont(3).Width, the loop stops at entry 3 and row dtFont(2) is
            ' used below.
            For dtFont_Dara_Entry = 1 To dtFont_Dara_Max_Entry
                If dtFont(dtFont_Dara_Entry - 1).Width <= dtIndex_Param.Button_Width And
            dtFont(dtFont_Dara_Entry).Width > dtIndex_Param.Button_Width Then
                    ' Leaving early keeps the shared counter on the matching entry; without a
                    ' match the For loop ends with the counter at dtFont_Dara_Max_Entry + 1.
                    Exit For
                End If
            Next
            '    ↓↓↓↓2020/09/20
            If dtFont_Dara_Entry > dtFont_Dara_Max_Entry Then
                ' That overshoot is caught here: a button wider than every bracket takes the last
                ' row, dtFont(dtFont_Dara_Max_Entry - 1). The column follows the same 0, 1, 2
                ' setting as the height table: Font_090, Font_095 or Font_100.
                Select Case dtOption_Select_25
                    Case 0
                        dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                    Case 1
                        dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_095
                    Case 2
                        dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_100
                    Case Else
                        ' An out-of-range setting is also reset to 0 in the shared option, the
                        ' same way the height table handles it.
                        dtOption_Select_25 = 0
                        dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                End Select
            Else
                ' Normal case: dtFont(dtFont_Dara_Entry - 1) is the row whose Width is at or below
                ' the button width, because the counter is 1-based.
                Select Case dtOption_Select_25
                    Case 0
                        dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                    Case 1
                        dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_095
                    Case 2
                        dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_100
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                End Select
            End If
            '    '↑↑↑↑2020/09/20
        End If

    End Sub
    ''' <summary>
    ''' ボタンの高さのデータを選択
    ''' </summary>
    Public Sub Friend_Module_Master_Index_Height_Size_Make()

        ' dtOption_Select_25 picks one of three height triples for small, medium and large
        ' buttons; each higher setting raises every height, for example small goes 44, 46, 48.
        Select Case dtOption_Select_25

            Case 0
                dtOption_Select_05 = 44 ' 小さいサイズ（ 100％）
                dtOption_Select_06 = 56 ' 中間サイズ（ 125％）
                dtOption_Select_07 = 68 ' 大きいサイズ（ 150％）
            Case 1
                dtOption_Select_05 = 46 ' 小さいサイズ（ 100％）
                dtOption_Select_06 = 58 ' 中間サイズ（ 125％）
                dtOption_Select_07 = 72 ' 大きいサイズ（ 150％）
            Case 2
                dtOption_Select_05 = 48 ' 小さいサイズ（ 100％）
                dtOption_Select_06 = 60 ' 中間サイズ（ 125％）
                dtOption_Select_07 = 74 ' 大きいサイズ（ 150％）
            Case Else
                ' Any other value, including a negative one, falls back to setting 0 and stores 0
                ' back, so later reads of dtOption_Select_25 agree with the heights chosen.
                dtOption_Select_25 = 0
                dtOption_Select_05 = 44 ' 小さいサイズ（ 100％）
                dtOption_Select_06 = 56 ' 中間サイズ（ 125％）
                dtOption_Select_07 = 68 ' 大きいサイズ（ 150％）
        End Select

    End Sub
    ''' <summary>
    ''' ボタン名の再編集（字数オーバーの場合）
    ''' </summary>
    Public Sub Friend_Module_Index_Sub_Button_Text_Check()
        Dim WK_Entry As Integer

        Dim Folder_Entry As Integer

        Dim dtIndex_Comp_LenB As Integer
        Dim dtIndex_Comp_Len As Integer
        Dim dtIndex_WK_LenB As Integer
        Dim dtIndex_WK_Len As Integer

        'ボタンテキスト編集（字数オーバーの場合ネームを編集.
        Folder_Entry = dtIndex_Param.Folder_Entry
        ' Folder_Entry is 1-based, so it must be at least 1 and within dtFolder_Data_Dmy. The
        ' folder record goes into shared dtFolder_Param, whose File_Name, Dir and Name feed the
        ' D-mode buttons and whose Name also fills Button_03 in P mode.
        dtFolder_Param = dtFolder_Data_Dmy(Folder_Entry - 1)

        ' Every length test below is a Shift-JIS byte count, so a full-width character uses 2
        ' bytes of this budget and an ASCII or half-width character 1.
        dtButton_Text_LenB = dtIndex_Param.Text_Count

        ' Line_Mode D builds the buttons from the folder record, and P builds the first two lines
        ' from the record's own Path. Any other mode leaves all four button fields as they were.
        Select Case dtIndex_Param.Line_Mode
            Case "D"

                Select Case dtIndex_Param.ID

                    Case "F"

                        'ボタン１：文字列の左側摘出
                        dtButton_Text_ORG = dtFolder_Param.File_Name
                        '文字NOと長さの取得.LenB
                        '２バイト文字として
                        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
                        ' Measuring bytes rather than characters means a budget of 40 allows 40
                        ' ASCII characters but only 20 full-width ones.
                        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
                        ' Middle elision: keep the first 20 characters, add three half-width dots,
                        ' then fill what is left of the byte budget with the longest possible tail
                        ' of the name.
                        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                            '両側表示の場合
                            'MID　　一部取り出し MID(モト文字,スタート,長さ)    MID(ABCDE,2,1)"B"
                            dtButton_Text_CAT = Mid(dtButton_Text_ORG, 1, 20) & "･･･"
                            dtIndex_Comp_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                            ' Bytes left after the head: with a 40-byte budget and an ASCII head
                            ' of 20 characters plus three 1-byte half-width dots, 17 bytes remain.
                            dtIndex_Comp_Len = dtButton_Text_LenB - dtIndex_Comp_LenB
                            dtButton_Text_SET_Len = dtButton_Text_ORG_Len - 20
                            ' Tries tails from the longest one that does not overlap the
                            ' 20-character head down to 1 character and stops at the first that
                            ' fits. For a 50-character ASCII name and 17 free bytes it stops at
                            ' 17, giving 20 + 3 + 17 = 40 bytes.
                            For WK_Entry = dtButton_Text_SET_Len To 1 Step -1
                                dtButton_Text_Right = Right(dtButton_Text_ORG, WK_Entry)
                                dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)
                                If dtIndex_Comp_Len >= dtIndex_WK_LenB Then
                                    Exit For
                                End If
                            Next
                            ' If no tail fits, the loop ends after trying Right(dtButton_Text_ORG,
                            ' 1), so that last character is still appended.
                            dtIndex_Param.Button_01 = dtButton_Text_CAT & dtButton_Text_Right
                        Else
                            '片側表示の場合
                            dtIndex_Param.Button_01 = dtButton_Text_ORG
                        End If


                        'ボタン２：文字列の左側摘出
                        dtButton_Text_ORG = dtFolder_Param.Dir
                        '文字NOと長さの取得.LenB
                        '２バイト文字として
                        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
                        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
                        ' Dir is shortened with the same head, dots and tail scheme into
                        ' Button_02.
                        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                            '両側表示の場合
                            dtButton_Text_CAT = Mid(dtButton_Text_ORG, 1, 20) & "･･･"
                            dtIndex_Comp_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                            dtIndex_Comp_Len = dtButton_Text_LenB - dtIndex_Comp_LenB
                            dtButton_Text_SET_Len = dtButton_Text_ORG_Len - 20
                            For WK_Entry = dtButton_Text_SET_Len To 1 Step -1
                                dtButton_Text_Right = Right(dtButton_Text_ORG, WK_Entry)
                                dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)
                                If dtIndex_Comp_Len >= dtIndex_WK_LenB Then
                                    Exit For
                                End If
                            Next
                            dtIndex_Param.Button_02 = dtButton_Text_CAT & dtButton_Text_Right
                        Else
                            '片側表示の場合
                            dtIndex_Param.Button_02 = dtButton_Text_ORG
                        End If

                        dtButton_Text_ORG = dtFolder_Param.Name
                        '文字NOと長さの取得.LenB
                        '２バイト文字として
                        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
                        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)

                        ' End elision for the name keeps the longest prefix that fits three bytes
                        ' under the budget and then appends the dots; a 30-byte budget and a
                        ' 40-character ASCII name give the first 27 characters plus the dots.
                        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                            '両側表示の場合
                            dtIndex_Comp_Len = dtButton_Text_LenB - 3
                            ' Counts down from the full length; the whole name already exceeded
                            ' the budget, so the first tries fail and the loop stops at the first
                            ' prefix that fits.
                            For WK_Entry = dtButton_Text_ORG_Len To 1 Step -1
                                dtButton_Text_CAT = Left(dtButton_Text_ORG, WK_Entry)
                                dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                                If dtIndex_Comp_Len >= dtIndex_WK_LenB Then
                                    Exit For
                                End If
                            Next
                            dtIndex_Param.Button_03 = dtButton_Text_CAT & "･･･"
                        Else
                            dtIndex_Param.Button_03 = dtButton_Text_ORG
                        End If
                        ' For ID F the fourth line holds only the date, indented by two spaces.
                        dtIndex_Param.Button_04 = "  " & dtIndex_Param.UP_Date


                        'FOLDER
                    Case "L", "D"



                        'ボタン１：文字列の左側摘出
                        dtButton_Text_ORG = dtFolder_Param.File_Name
                        '文字NOと長さの取得.LenB
                        '２バイト文字として
                        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
                        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)

                        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                            '両側表示の場合
                            'MID　　一部取り出し MID(モト文字,スタート,長さ)    MID(ABCDE,2,1)"B"
                            dtButton_Text_CAT = Mid(dtButton_Text_ORG, 1, 20) & "･･･"
                            dtIndex_Comp_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                            dtIndex_Comp_Len = dtButton_Text_LenB - dtIndex_Comp_LenB
                            dtButton_Text_SET_Len = dtButton_Text_ORG_Len - 20
                            For WK_Entry = dtButton_Text_SET_Len To 1 Step -1
                                dtButton_Text_Right = Right(dtButton_Text_ORG, WK_Entry)
                                dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)
                                If dtIndex_Comp_Len >= dtIndex_WK_LenB Then
                                    Exit For
                                End If
                            Next
                            dtIndex_Param.Button_01 = dtButton_Text_CAT & dtButton_Text_Right
                        Else
                            '片側表示の場合
                            dtIndex_Param.Button_01 = dtButton_Text_ORG
                        End If


                        'ボタン２：文字列の左側摘出
                        dtButton_Text_ORG = dtFolder_Param.Dir
                        '文字NOと長さの取得.LenB
                        '２バイト文字として
                        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
                        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
                        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                            '両側表示の場合
                            'MID　　一部取り出し MID(モト文字,スタート,長さ)    MID(ABCDE,2,1)"B"
                            dtButton_Text_CAT = Mid(dtButton_Text_ORG, 1, 20) & "･･･"
                            dtIndex_Comp_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                            dtIndex_Comp_Len = dtButton_Text_LenB - dtIndex_Comp_LenB
                            dtButton_Text_SET_Len = dtButton_Text_ORG_Len - 20
                            For WK_Entry = dtButton_Text_SET_Len To 1 Step -1
                                dtButton_Text_Right = Right(dtButton_Text_ORG, WK_Entry)
                                dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)
                                If dtIndex_Comp_Len >= dtIndex_WK_LenB Then
                                    Exit For
                                End If
                            Next
                            dtIndex_Param.Button_02 = dtButton_Text_CAT & dtButton_Text_Right
                        Else
                            '片側表示の場合
                            dtIndex_Param.Button_02 = dtButton_Text_ORG
                        End If

                        dtButton_Text_ORG = dtFolder_Param.Name
                        '文字NOと長さの取得.LenB
                        '２バイト文字として
                        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
                        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)

                        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                            '両側表示の場合
                            dtIndex_Comp_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
                            dtIndex_Comp_Len = dtButton_Text_LenB - 3
                            For WK_Entry = dtButton_Text_ORG_Len To 1 Step -1
                                dtButton_Text_CAT = Left(dtButton_Text_ORG, WK_Entry)
                                dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                                If dtIndex_Comp_Len >= dtIndex_WK_LenB Then
                                    Exit For
                                End If
                            Next
                            dtIndex_Param.Button_03 = dtButton_Text_CAT & "･･･"
                        Else
                            dtIndex_Param.Button_03 = dtButton_Text_ORG
                        End If
                        dtIndex_Param.Button_04 = "  " & dtIndex_Param.UP_Date & "   " & dtIndex_Param.Size
                    ' IDs Z and N set nothing, so their button lines keep their earlier values.
                    Case "Z", "N"


                End Select
                'PROGRAM
            Case "P"
                ' Program mode wraps the record's Path across Button_01 and Button_02 instead of
                ' eliding it in the middle; the folder Name still fills Button_03.
                Select Case dtIndex_Param.ID

                        'PROGRAM
                    Case "F"

                        'ボタン１：文字列の左側摘出
                        dtButton_Text_ORG = dtIndex_Param.Path
                        '文字NOと長さの取得.LenB
                        '２バイト文字として
                        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
                        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
                        ' A path within the budget goes whole onto line one, and line two is
                        ' cleared.
                        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                            '長い場合
                            dtIndex_Comp_LenB = dtButton_Text_LenB
                            ' The longest prefix whose byte count fits the full budget becomes
                            ' line one.
                            For WK_Entry = dtButton_Text_ORG_Len To 1 Step -1 ' ＊＊＊
                                dtButton_Text_CAT = Left(dtButton_Text_ORG, WK_Entry)
                                dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                                If dtIndex_Comp_LenB >= dtIndex_WK_LenB Then
                                    Exit For
                                End If
                            Next
                            dtIndex_Param.Button_01 = dtButton_Text_CAT
                            '文字列長さの比較   ****************************************
                            '文字の長さを取得       Len(モト文字)
                            dtIndex_Comp_Len = Len(dtIndex_Param.Button_01)
                            ' The rest of the path is everything after that prefix, counted in
                            ' characters: a 75-character ASCII path with a 30-byte budget leaves
                            ' 45 characters.
                            dtIndex_WK_Len = dtButton_Text_ORG_Len - dtIndex_Comp_Len
                            dtButton_Text_Right = Right(dtButton_Text_ORG, dtIndex_WK_Len)

                            dtButton_Text_ORG_Len = Len(dtButton_Text_Right)
                            dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)

                            ' If the remainder also overflows, line two keeps only its longest
                            ' tail that fits three bytes under the budget, after the dots. In the
                            ' 45-character case that is the dots plus the last 27 characters, so
                            ' the middle 18 characters are not shown.
                            If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                                ' 両側表示の場合
                                '両側表示の場合
                                dtIndex_Comp_LenB = dtButton_Text_LenB - 3
                                For WK_Entry = dtButton_Text_ORG_Len To 1 Step -1
                                    dtButton_Text_CAT = Right(dtButton_Text_Right, WK_Entry)
                                    dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                                    If dtIndex_Comp_LenB >= dtIndex_WK_LenB Then
                                        Exit For
                                    End If
                                Next
                                dtIndex_Param.Button_02 = "･･･" & dtButton_Text_CAT
                            Else
                                dtIndex_Param.Button_02 = dtButton_Text_Right
                            End If

                        Else
                            dtIndex_Param.Button_01 = dtButton_Text_ORG
                            dtIndex_Param.Button_02 = ""
                        End If

                        'ボタン３：文字列の左側摘出
                        dtButton_Text_ORG = dtFolder_Param.Name
                        '文字NOと長さの取得.LenB
                        '２バイト文字として
                        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
                        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
                        ' The name gets the same end elision as in D mode: a prefix up to three
                        ' bytes under the budget, then the dots.
                        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                            '両側表示の場合
                            dtIndex_Comp_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
                            dtIndex_Comp_Len = dtButton_Text_LenB - 3
                            For WK_Entry = dtButton_Text_ORG_Len To 1 Step -1
                                dtButton_Text_CAT = Left(dtButton_Text_ORG, WK_Entry)
                                dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                                If dtIndex_Comp_Len >= dtIndex_WK_LenB Then
                                    Exit For
                                End If
                            Next
                            dtIndex_Param.Button_03 = dtButton_Text_CAT & "･･･"
                        Else
                            '片側表示の場合
                            dtIndex_Param.Button_03 = dtButton_Text_ORG
                        End If

                        ' As in D mode, ID F shows only the date on line four.
                        dtIndex_Param.Button_04 = "  " & dtIndex_Param.UP_Date

                        'FOLDER
                    Case "L", "D"

                        'ボタン１：文字列の左側摘出
                        dtButton_Text_ORG = dtIndex_Param.Path
                        '文字NOと長さの取得.LenB
                        '２バイト文字として
                        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
                        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
                        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                            '長い場合
                            dtIndex_Comp_LenB = dtIndex_Param.Text_Count
                            For WK_Entry = dtButton_Text_ORG_Len To 1 Step -1 ' ＊＊＊
                                dtButton_Text_CAT = Left(dtButton_Text_ORG, WK_Entry)
                                dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                                If dtIndex_Comp_LenB >= dtIndex_WK_LenB Then
                                    Exit For
                                End If
                            Next
                            dtIndex_Param.Button_01 = dtButton_Text_CAT
                            '文字列長さの比較   ****************************************
                            '文字の長さを取得       Len(モト文字)
                            dtIndex_Comp_Len = Len(dtIndex_Param.Button_01)
                            dtIndex_WK_Len = dtButton_Text_ORG_Len - dtIndex_Comp_Len
                            dtButton_Text_Right = Right(dtButton_Text_ORG, dtIndex_WK_Len)

                            dtButton_Text_ORG_Len = Len(dtButton_Text_Right)
                            dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)

                            If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                                ' 両側表示の場合
                                '両側表示の場合
                                dtIndex_Comp_LenB = dtButton_Text_LenB - 3
                                For WK_Entry = dtButton_Text_ORG_Len To 1 Step -1
                                    dtButton_Text_CAT = Right(dtButton_Text_Right, WK_Entry)
                                    dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                                    If dtIndex_Comp_LenB >= dtIndex_WK_LenB Then
                                        Exit For
                                    End If
                                Next
                                dtIndex_Param.Button_02 = "･･･" & dtButton_Text_CAT
                            Else
                                dtIndex_Param.Button_02 = dtButton_Text_Right
                            End If

                        Else
                            dtIndex_Param.Button_01 = dtButton_Text_ORG
                            dtIndex_Param.Button_02 = ""
                        End If

                        'ボタン３：文字列の左側摘出
                        dtButton_Text_ORG = dtFolder_Param.Name
                        '文字NOと長さの取得.LenB
                        '２バイト文字として
                        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
                        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
                        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                            '両側表示の場合
                            dtIndex_Comp_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
                            dtIndex_Comp_Len = dtButton_Text_LenB - 3
                            For WK_Entry = dtButton_Text_ORG_Len To 1 Step -1
                                dtButton_Text_CAT = Left(dtButton_Text_ORG, WK_Entry)
                                dtIndex_WK_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                                If dtIndex_Comp_Len >= dtIndex_WK_LenB Then
                                    Exit For
                                End If
                            Next
                            dtIndex_Param.Button_03 = dtButton_Text_CAT & "･･･"
                        Else
                            '片側表示の場合
                            dtIndex_Param.Button_03 = dtButton_Text_ORG
                        End If

                        ' Folder-type entries in P mode also show Size on line four.
                        dtIndex_Param.Button_04 = "  " & dtIndex_Param.UP_Date & "   " & dtIndex_Param.Size
                End Select

        End Select

    End Sub
#End Region

#Region "データ処理"
    'ファイル有無チェック
    ''' <summary>
    '''ファイル有無チェック
    ''' </summary>
    Public Sub Friend_Module_Add_Index_Param_File_Check()
        '指定ディレクトリ( DirInfo.Script_File_dir )存在チェック 無ければ作成
        If System.IO.Directory.Exists(dcProgram_Proc_File_Dir) Then
            ''指定ファイル名存在チェック
            If My.Computer.FileSystem.FileExists(dcProgram_Proc_File_Dir &
                                                 dcProgram_List_File_Name) Then
                '完了ok なにもしない
            End If
        Else
            '無ければPROGLAMリストファイル格納用ディレクトリ(BAT)を作成
            My.Computer.FileSystem.CreateDirectory(dcProgram_Proc_File_Dir)
        End If

    End Sub
    ''' <summary>
    ''' インデックスリストに追加する情報ファイルの作成
    ''' </summary>
    Public Sub Friend_Module_Add_Index_Param_Save()
        Dim Delima As Char() = ","
        Dim WK_Text As String
        Dim WK_Comp As String
        Dim dtFile_Date_Main As String
        Dim dtFile_Date_SUB As String

        ' Date and time are formatted separately and joined into one yyyyMMddHHmmss stamp for the
        ' file name.
        dtFile_Date_Main = Format(Now, "yyyyMMdd")
        dtFile_Date_SUB = Format(Now, "HHmmss")
        ' The request file goes into dcProgram_Watcher_File_Dir and is named Add_Index_ plus the
        ' stamp, with the extension .Add_Index; two saves in the same second share one name.
        WK_Text = dcProgram_Watcher_File_Dir & "\" & "Add_Index_" & dtFile_Date_Main & dtFile_Date_SUB & ".Add_Index"

        ' Append mode with the system default encoding: a second save in the same second adds
        ' lines to the existing file, and the file is created even when no entry is checked.
        Using writer As New System.IO.StreamWriter(WK_Text, True, System.Text.Encoding.Default)
            For dtFolder_Proc_Entry = 1 To dtFolder_Data_Ended_Entry
                ' Only entries marked C are handled, each written as one line of the form tag,
                ' comma, path.
                If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                    Select Case dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).ID

                        ' ID F is tagged dsIndex_Add_F and ID P dsIndex_Add_P; L, D and any other
                        ' ID write nothing.
                        Case "F"
                            WK_Comp = "dsIndex_Add_F" & "," & dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Path
                            writer.WriteLine(WK_Comp)
                        Case "L", "D"

                        Case "P"
                            WK_Comp = "dsIndex_Add_P" & "," & dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Path
                            writer.WriteLine(WK_Comp)
                    End Select
                    ' The mark is cleared to a space for every handled entry whatever its ID, so a
                    ' repeated save does not write the same entries again.
                    dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = " "
                End If
            Next
        End Using

    End Sub

#End Region

#Region "refresh処理"
    ''' <summary>
    ''' Fills the dtIndex_Init template for an empty slot: sizes from dtIndex_Not_Use, Status and ID
    ''' N, Line_Mode D, a placeholder label meaning unused on line one, and every colour field zero
    ''' or empty.
    ''' </summary>
    Public Sub Friend_Module_Sub_Master_Index_Initilaize()

        dtIndex_Init.Entry = 0
        dtIndex_Init.Folder_Entry = 0
        dtIndex_Init.Top = 0
        dtIndex_Init.Left = 0
        ' Height and Button_Width match what the size check gives Status N slots, but Width here
        ' is Index_Width rather than Button_Width plus 24.
        dtIndex_Init.Height = dtIndex_Not_Use.Index_Height
        dtIndex_Init.Width = dtIndex_Not_Use.Index_Width
        dtIndex_Init.Button_Width = dtIndex_Not_Use.Index_Button_Width
        dtIndex_Init.Check = " "
        dtIndex_Init.Anchor = " "
        dtIndex_Init.Mode = "T"
        dtIndex_Init.Index_Type = dtIndex_Not_Use.Index_Type
        ' Status N makes the copy loop skip this slot's text and makes the size check use the
        ' unused defaults.
        dtIndex_Init.Status = "N"
        dtIndex_Init.ID = "N"
        dtIndex_Init.Line_Mode = "D"
        dtIndex_Init.Path = ""
        dtIndex_Init.Text_Count = 0
        dtIndex_Init.Size = ""
        dtIndex_Init.UP_Date = ""
        dtIndex_Init.Comment_Line = "Y"
        dtIndex_Init.Fuka_Line = "Y"
        dtIndex_Init.Image_ID = "N"
        dtIndex_Init.Image_Number = 0

        ' Leading spaces indent the placeholder label on the first button line.
        dtIndex_Init.Button_01 = "   （未使用）"
        dtIndex_Init.Button_02 = ""
        dtIndex_Init.Button_03 = ""
        dtIndex_Init.Button_04 = ""

        ' Colour mode N, with each background and foreground colour number, name and R, G, B, A
        ' value reset to 0 or empty below.
        dtIndex_Init.Color_Mode = "N"
        dtIndex_Init.Colro_B_No = 0
        dtIndex_Init.Colro_B_Name = ""
        dtIndex_Init.Colro_B_R_No = 0
        dtIndex_Init.Colro_B_B_No = 0
        dtIndex_Init.Colro_B_G_No = 0
        dtIndex_Init.Colro_B_A_No = 0

        dtIndex_Init.Colro_F_No = 0
        dtIndex_Init.Colro_F_Name = ""
        dtIndex_Init.Colro_F_R_No = 0
        dtIndex_Init.Colro_F_B_No = 0
        dtIndex_Init.Colro_F_G_No = 0
        dtIndex_Init.Colro_F_A_No = 0

    End Sub
#End Region

#Region "ダウンロード処理"

#End Region

#Region "呼び出し処理"

#End Region

#Region "一般処理"

#End Region

End Module
