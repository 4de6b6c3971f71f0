''' <summary>
''' Fits an index entry's texts onto a button. The public entry first looks up the button width in
''' the dtFont table to get a character budget. It then fills dtButton_Edit.Button_01 to Button_04
''' from the entry's path, name, size and dates, according to Line_Mode and ID. Lengths are measured
''' in Shift-JIS bytes, so a full-width character costs two and an ASCII or half-width one costs
''' one. The cutting helpers share module-level state: the caller puts the source in
''' dtButton_Text_ORG and the budget in dtButton_Text_Count, calls a helper, then reads
''' dtButton_Text_Left (and dtButton_Text_Right for the path split) before the next call overwrites
''' it. Two further public routines do the same width lookup and head-and-tail cut for callers that
''' set dtButton_Text_Width and dtButton_Text_ORG themselves.
''' </summary>
Module Friend_Module_Index_Button
    '■処理概要：ボタン及びラベルのテキスト及びツールチップ作成制御
    Public Sub Friend_Module_Index_Sub_Button_Text_Edit()

        ' Status "N" and "Z" leave the button texts as they are. Every other status sizes the
        ' button first and then rebuilds all four texts, in that order, because the text step
        ' reads the Text_Count that the sizing step writes.
        Select Case dtIndex_Param.Status

            Case "N"

            Case "Z"

            Case Else

                ' Rounds Button_Width to a table width and sets Text_Count, the byte budget used
                ' by every cut below.
                Call Friend_Module_Index_Sub_Button_Widt_Text_Count_Widt()  'ボタンから文字数計算
                Call Friend_Module_Index_Sub_Button_Text_Make()             'テキスト作成

        End Select

    End Sub
    '■処理概要：ボタン及びラベルのテキスト及びツールチップ作成
    Private Sub Friend_Module_Index_Sub_Button_Text_Make()

        'ボタン設定値代入
        Select Case dtIndex_Param.Status
            ' Status "H" forces the path-split layout. The change is written back into
            ' dtIndex_Param.Line_Mode, so it is still set after this call returns.
            Case "H"
                dtIndex_Param.Line_Mode = "P"
            Case Else
        End Select

        ' Every helper below reads dtButton_Text_Count as its Shift-JIS byte budget, so it is set
        ' once here before any text is cut.
        dtButton_Text_Count = dtIndex_Param.Text_Count      '表示文字数


        'テキスト編集（list）

        Select Case dtIndex_Param.Line_Mode
            ' Mode "F" puts the file name on the first line and the folder on the second. Both are
            ' cut as head, dots and tail, so their endings stay visible, while the name and date
            ' lines are cut from the left only.
            Case "F"


                '.ID設定
                Select Case dtIndex_Param.ID

                    ' The two ID groups differ only in the fourth line: file and URL entries show
                    ' the two dates without Size.
                    Case "F", "W" 'File,URL
                        'File,Write
                        dtButton_Text_ORG = dtIndex_Param.File_Name                 '８未満は相対パス（Enable不可なのに転記）
                        ' Each helper call overwrites dtButton_Text_Left, so its result is copied
                        ' out before the next source is loaded into dtButton_Text_ORG.
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left20_Right()
                        dtButton_Edit.Button_01 = dtButton_Text_Left
                        dtButton_Text_ORG = dtIndex_Param.Dir                       '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left20_Right()
                        dtButton_Edit.Button_02 = dtButton_Text_Left
                        dtButton_Text_ORG = dtIndex_Param.Name                      '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_03 = dtButton_Text_Left
                        ' The two leading spaces count against the byte budget like any other
                        ' character.
                        dtButton_Text_ORG = "  " & dtIndex_Param.Access_Date & " " & dtIndex_Param.Write_Date  '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_04 = dtButton_Text_Left

                    ' Folder, drive, UNC and localhost entries also show Size before the two
                    ' dates.
                    Case "D", "C", "U", "L"
                        'Dir,CDrive,UNC,localhost
                        dtButton_Text_ORG = dtIndex_Param.File_Name                 '８未満は相対パス（Enable不可なのに転記）
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left20_Right()
                        dtButton_Edit.Button_01 = dtButton_Text_Left
                        dtButton_Text_ORG = dtIndex_Param.Dir                       '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left20_Right()
                        dtButton_Edit.Button_02 = dtButton_Text_Left
                        dtButton_Text_ORG = dtIndex_Param.Name                      '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_03 = dtButton_Text_Left
                        dtButton_Text_ORG = "  " & dtIndex_Param.Size & "  " & dtIndex_Param.Access_Date & " " & dtIndex_Param.Write_Date  '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_04 = dtButton_Text_Left

                    ' Any other ID writes nothing, so the four buttons keep whatever texts they
                    ' held before this call.
                    Case Else

                End Select

            ' Mode "D" is mode "F" with the first two lines swapped: folder first, file name
            ' second.
            Case "D"

                '.ID設定
                Select Case dtIndex_Param.ID

                    Case "F", "W"
                        '"File","Write"
                        dtButton_Text_ORG = dtIndex_Param.Dir                       '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left20_Right()
                        dtButton_Edit.Button_01 = dtButton_Text_Left
                        dtButton_Text_ORG = dtIndex_Param.File_Name                 '８未満は相対パス（Enable不可なのに転記）
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left20_Right()
                        dtButton_Edit.Button_02 = dtButton_Text_Left
                        dtButton_Text_ORG = dtIndex_Param.Name                      '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_03 = dtButton_Text_Left
                        dtButton_Text_ORG = "  " & dtIndex_Param.Access_Date & " " & dtIndex_Param.Write_Date  '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_04 = dtButton_Text_Left

                    Case "D", "C", "U", "L"
                        'Dir,CDrive,UNC,localhost
                        dtButton_Text_ORG = dtIndex_Param.Dir                       '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left20_Right()
                        dtButton_Edit.Button_01 = dtButton_Text_Left
                        dtButton_Text_ORG = dtIndex_Param.File_Name                 '８未満は相対パス（Enable不可なのに転記）
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left20_Right()
                        dtButton_Edit.Button_02 = dtButton_Text_Left
                        dtButton_Text_ORG = dtIndex_Param.Name                      '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_03 = dtButton_Text_Left
                        dtButton_Text_ORG = "  " & dtIndex_Param.Size & "  " & dtIndex_Param.Access_Date & " " & dtIndex_Param.Write_Date  '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_04 = dtButton_Text_Left

                    Case Else

                End Select

            ' Mode "P" splits a single Path over the first two lines. The cut head with dots goes
            ' to Button_01 and the characters that follow it go to Button_02, so a long path reads
            ' on across both.
            Case "P"

                '.ID設定
                Select Case dtIndex_Param.ID

                    Case "F", "W"
                        '"File","Write"
                        dtButton_Text_ORG = dtIndex_Param.Path                      '側面の時パス分割
                        ' Only this helper sets dtButton_Text_Right. When the whole path fits,
                        ' Right is empty and Button_02 is cleared.
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left_Right()
                        dtButton_Edit.Button_01 = dtButton_Text_Left                '左
                        dtButton_Edit.Button_02 = dtButton_Text_Right               '右
                        dtButton_Text_ORG = dtIndex_Param.Name                      '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_03 = dtButton_Text_Left
                        dtButton_Text_ORG = "  " & dtIndex_Param.Access_Date & " " & dtIndex_Param.Write_Date  '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_04 = dtButton_Text_Left

                    Case "D", "C", "U", "L"
                        'Dir,CDrive,UNC,localhost
                        dtButton_Text_ORG = dtIndex_Param.Path                      '側面の時パス分割
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left_Right()
                        dtButton_Edit.Button_01 = dtButton_Text_Left                '左
                        dtButton_Edit.Button_02 = dtButton_Text_Right               '右
                        dtButton_Text_ORG = dtIndex_Param.Name                      '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_03 = dtButton_Text_Left
                        dtButton_Text_ORG = "  " & dtIndex_Param.Size & "  " & dtIndex_Param.Access_Date & " " & dtIndex_Param.Write_Date  '8ステータスの時のみ転記
                        Call Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()
                        dtButton_Edit.Button_04 = dtButton_Text_Left

                    ' As in the other modes, an unlisted ID leaves all four buttons unchanged.
                    Case Else

                End Select

        End Select

    End Sub
    '■処理概要：ボタン及びラベルの表示幅から文字数確認
    Private Sub Friend_Module_Index_Sub_Button_Widt_Text_Count_Widt()

        ' Takes the first dtFont row, in table order, whose Width reaches Button_Width. With
        ' widths 100, 150 and 200 and a Button_Width of 120, the loop stops at entry 2.
        Dim Max As Short = dtFont_Dara_Max_Entry
        '表示幅から抜ける位置確認
        For dtFont_Dara_Entry = 1 To Max
            ' dtFont_Dara_Entry is a 1-based counter held outside this method, while dtFont is
            ' indexed from 0, hence the minus one.
            If dtFont(dtFont_Dara_Entry - 1).Width >= dtIndex_Param.Button_Width Then
                Exit For
            End If
        Next
        ' When no row is wide enough, the For loop leaves the counter at Max + 1, which this test
        ' catches. The last row is then used, so with the widths above a request of 250 becomes
        ' 200.
        If dtFont_Dara_Entry > dtFont_Dara_Max_Entry Then
            '越えていたら制限値
            dtIndex_Param.Button_Width = dtFont(dtFont_Dara_Max_Entry - 1).Width
            ' dtOption_Select_25 picks one of three character-count columns of the row. An
            ' out-of-range value is reset to 0 in the shared option itself, and Font_090 is used.
            Select Case dtOption_Select_25
                Case 0
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                Case 1
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_095
                Case 2
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_100
                Case Else
                    'Else（既定：-）   dtOption_Select_25=0
                    dtOption_Select_25 = 0
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
            End Select
        Else
            '越えていない場合の表示文字数
            dtIndex_Param.Button_Width = dtFont(dtFont_Dara_Entry - 1).Width
            ' Button_Width has just been replaced by the matching row's width, so a request of 120
            ' becomes 150 in the example above, and the count comes from that same row.
            Select Case dtOption_Select_25
                Case 0
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                Case 1
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_095
                Case 2
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_100
                Case Else
                    'Else（既定：-）   dtOption_Select_25=0
                    dtOption_Select_25 = 0
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
            End Select
        End If

    End Sub
    '■処理概要：ボタン及びラベルの表示文字数からテキスト作成
    Private Sub Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left()

        ' Cuts dtButton_Text_ORG from the right so the result fits in dtButton_Text_Count
        ' Shift-JIS bytes. Text that already fits is returned unchanged, and Right is cleared on
        ' every call.
        dtButton_Text_Left = ""
        dtButton_Text_Right = ""
        dtButton_Text_CAT = ""

        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
        ' The dots "･･･" are three half-width characters of one Shift-JIS byte each, so three
        ' bytes are reserved for them. With Count 10 and "ＡＢＣＤＥＦ" (12 bytes), the prefix may use 7
        ' bytes. "ＡＢＣＤ" is 8, so the loop settles on "ＡＢＣ" and the result "ＡＢＣ･･･" is 9 bytes.
        If dtButton_Text_ORG_LenB > dtButton_Text_Count Then

            Dim dtText_Count_LB_A As Integer
            dtText_Count_LB_A = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)

            Dim dtText_Count_LB_B As Integer
            dtText_Count_LB_B = dtButton_Text_Count - 3
            ' The prefix shrinks one character at a time from the full text, so the first prefix
            ' that fits is the longest one. A full-width character that would cross the limit
            ' leaves one byte of the budget unused.
            For I = dtButton_Text_ORG_Len To 1 Step -1

                dtButton_Text_CAT = Left(dtButton_Text_ORG, I)
                Dim J As Integer
                J = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                If dtText_Count_LB_B >= J Then
                    Exit For
                End If
            Next
            dtButton_Text_Left = dtButton_Text_CAT & "･･･"
        Else
            dtButton_Text_Left = dtButton_Text_ORG
        End If

        'テスト
        'ＡＡＡＡＡＡＡＡＡＡＧＨＩＪ
        'かかかかかかｶｶｶｶｶﾅﾆﾇﾈﾉ
        'ＡＡＡＡＡＡＡＡＡＡＧＨａｂｃｄｅｆｇｈｉｊ
        'かかかかかかｶｶｶｶｶﾅﾆﾇﾈﾉabcdefghig

    End Sub
    '■処理概要：ボタン及びラベルの表示文字数からテキスト作成
    Private Sub Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left_Right()

        ' Splits dtButton_Text_ORG over two lines. Left gets the head, cut and dotted as in the
        ' left-only helper, and Right gets the text that follows that head.
        dtButton_Text_Left = ""
        dtButton_Text_Right = ""
        dtButton_Text_CAT = ""

        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)

        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
        If dtButton_Text_ORG_LenB > dtButton_Text_Count Then

            Dim dtText_Count_LB_B As Integer
            dtText_Count_LB_B = dtButton_Text_Count - 3
            For I = dtButton_Text_ORG_Len To 1 Step -1

                dtButton_Text_CAT = Left(dtButton_Text_ORG, I)
                Dim J As Integer
                J = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                If dtText_Count_LB_B >= J Then
                    Exit For
                End If
            Next
            dtButton_Text_Left = dtButton_Text_CAT & "･･･"

            ' Len counts characters, so removing the three dots gives the number of source
            ' characters in the head, and the rest is the remainder. With Count 10 and "ＡＢＣＤＥＦＧ"
            ' (14 bytes), the head is "ＡＢＣ" and Right is "ＤＥＦＧ", which at 8 bytes fits and is kept
            ' whole.
            Dim dtText_Count_B_LEN As Integer
            dtText_Count_B_LEN = Len(dtButton_Text_Left) - 3
            dtText_Count_LB_B = dtButton_Text_ORG_Len - dtText_Count_B_LEN
            dtButton_Text_Right = Right(dtButton_Text_ORG, dtText_Count_LB_B)
            ' ORG_Len is reused as the remainder length, so the tail below may take all of it.
            dtButton_Text_ORG_Len = Len(dtButton_Text_Right)

            dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)
            ' A remainder wider than Count keeps only its last characters, without dots. With
            ' Count 10 and "ＡＢＣＤＥＦＧＨＩＪＫＬ", Left becomes "ＡＢＣ･･･" and the remainder "ＤＥＦＧＨＩＪＫＬ" is
            ' 18 bytes. Right becomes "ＨＩＪＫＬ", so "ＤＥＦＧ" appears on neither line.
            If dtButton_Text_ORG_LenB > dtButton_Text_Count Then

                dtText_Count_LB_B = dtButton_Text_Count
                ' Walks from the whole remainder downward, keeping the longest suffix that fits in
                ' Count bytes.
                For I = dtButton_Text_ORG_Len To 1 Step -1

                    dtButton_Text_CAT = Right(dtButton_Text_Right, I)
                    Dim J As Integer
                    J = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                    If dtText_Count_LB_B >= J Then
                        Exit For
                    End If
                Next
                dtButton_Text_Right = dtButton_Text_CAT
            End If

        Else
            ' Text that fits is shown whole on the first line, and the second line is left empty.
            dtButton_Text_Left = dtButton_Text_ORG
            dtButton_Text_Right = ""
        End If

    End Sub
    '■処理概要：ボタン及びラベルの表示文字数からテキスト作成
    Private Sub Friend_Module_Index_Sub_Button_Text_Edit_Sub_Left20_Right()

        ' Keeps a head of up to 20 characters plus "･･･" and fills the remaining byte budget with
        ' the end of the text.
        dtButton_Text_Left = ""
        dtButton_Text_Right = ""
        dtButton_Text_CAT = ""

        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)

        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
        If dtButton_Text_ORG_LenB > dtButton_Text_Count Then

            Dim dtText_Count_LB_A As Integer

            Dim dtText_Count_LB_B As Integer
            ' Budget for the head. The head loop runs down to zero characters, so when Count
            ' leaves no room beside the dots, the head is empty.
            dtText_Count_LB_A = dtButton_Text_Count
            ' The head is at most 20 characters and is cut so that it and "･･･" fit in Count.
            For I = Math.Min(20, dtButton_Text_ORG_Len) To 0 Step -1
                dtButton_Text_CAT = Left(dtButton_Text_ORG, I)
                If dtText_Count_LB_A - 3 >= System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT) Then
                    Exit For
                End If
            Next
            dtButton_Text_Left = dtButton_Text_CAT & "･･･"
            Dim dtText_Count_B_LEN As Integer
            ' The head is measured with its dots, so the tail budget already accounts for their
            ' three bytes.
            dtText_Count_B_LEN = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Left)
            ' With Count 30 and 40 ASCII characters, the head is 23 bytes, so the last 7
            ' characters are appended for 30 bytes in total. When the head alone reaches Count,
            ' the budget is zero or negative. The loop then runs down to I = 0 and nothing
            ' is appended.
            dtText_Count_LB_B = dtButton_Text_Count - dtText_Count_B_LEN
            ' Head and tail together use at most Count - 3 bytes, which is less than the source.
            ' They therefore never overlap, and when Count is at least 3 the joined line stays
            ' within Count bytes.
            For I = dtButton_Text_ORG_Len To 0 Step -1
                dtButton_Text_Right = Right(dtButton_Text_ORG, I)
                Dim J As Integer
                J = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)
                If dtText_Count_LB_B >= J Then
                    Exit For
                End If
            Next
            ' The whole result is returned in dtButton_Text_Left. After the call,
            ' dtButton_Text_Right still holds the tail on its own.
            dtButton_Text_Left = dtButton_Text_Left & dtButton_Text_Right
        Else
            ' Text that fits is returned unchanged, and Right stays empty.
            dtButton_Text_Left = dtButton_Text_ORG
        End If

        'テスト　10文字
        'ＡＡＡＡＡＡＡＡＡＡＧＨＩＪ'かかかかかかｶｶｶｶｶﾅﾆﾇﾈﾉ
        'ＡＡＡＡＡＡＡＡＡＡＧＨａｂｃｄｅｆｇｈｉｊ'かかかかかかｶｶｶｶｶﾅﾆﾇﾈﾉabcdefghig

    End Sub
    '■処理概要：テキストから文字数確認
    Public Sub Friend_Module_Index_Sub_Text_Widt_Text_Count_Widt()

        ' Performs the same row lookup as the button sizing above, but reads dtButton_Text_Width
        ' and writes dtButton_Text_Count directly, so a caller can size a text without
        ' dtIndex_Param. dtButton_Text_Width is rounded to the chosen row's width in the same way.
        Dim Max As Short = dtFont_Dara_Max_Entry
        '表示幅から抜ける位置確認
        For dtFont_Dara_Entry = 1 To Max
            If dtFont(dtFont_Dara_Entry - 1).Width >= dtButton_Text_Width Then
                Exit For
            End If
        Next
        ' The shared counter is left at the row used, or at Max + 1 when the last row was taken as
        ' the limit.
        If dtFont_Dara_Entry > dtFont_Dara_Max_Entry Then
            '越えていたら制限値
            dtButton_Text_Width = dtFont(dtFont_Dara_Max_Entry - 1).Width
            ' An out-of-range option is again reset to 0 in the shared value, so both lookups
            ' agree on the column afterwards.
            Select Case dtOption_Select_25
                Case 0
                    dtButton_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                Case 1
                    dtButton_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_095
                Case 2
                    dtButton_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_100
                Case Else
                    'Else（既定：-）   dtOption_Select_25=0
                    dtOption_Select_25 = 0
                    dtButton_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
            End Select
        Else
            '越えていない場合の表示文字数
            dtButton_Text_Width = dtFont(dtFont_Dara_Entry - 1).Width
            Select Case dtOption_Select_25
                Case 0
                    dtButton_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                Case 1
                    dtButton_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_095
                Case 2
                    dtButton_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_100
                Case Else
                    'Else（既定：-）   dtOption_Select_25=0
                    dtOption_Select_25 = 0
                    dtButton_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
            End Select
        End If

    End Sub
    '■処理概要：テキストから文字数
    Public Sub Friend_Module_Index_Sub_Text_Widt_Text_Sub_Left25_Right()

        ' Same as the 20-character version but with a head of up to 25 characters. The head is
        ' cut so that it and the dots fit in Count, and the tail takes whatever budget remains.
        dtButton_Text_Left = ""
        ' Like the 20-character version, the result is a single line in dtButton_Text_Left. With
        ' Count 40 and 60 ASCII characters, the head is 25 characters plus dots, 28 bytes, and the
        ' last 12 characters fill the rest.
        dtButton_Text_Right = ""
        dtButton_Text_CAT = ""

        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)

        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
        If dtButton_Text_ORG_LenB > dtButton_Text_Count Then

            Dim dtText_Count_LB_A As Integer

            Dim dtText_Count_LB_B As Integer
            dtText_Count_LB_A = dtButton_Text_Count
            ' The cap is 25 characters, not bytes. Twenty-five full-width characters are 50 bytes,
            ' so with a Count below 53 the byte test shortens the head first.
            For I = Math.Min(25, dtButton_Text_ORG_Len) To 0 Step -1
                dtButton_Text_CAT = Left(dtButton_Text_ORG, I)
                If dtText_Count_LB_A - 3 >= System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT) Then
                    Exit For
                End If
            Next
            dtButton_Text_Left = dtButton_Text_CAT & "･･･"
            Dim dtText_Count_B_LEN As Integer
            dtText_Count_B_LEN = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Left)
            dtText_Count_LB_B = dtButton_Text_Count - dtText_Count_B_LEN
            ' This loop also runs down to zero, so when the head has used the whole budget, the
            ' tail is empty and only the head and dots are shown.
            For I = dtButton_Text_ORG_Len To 0 Step -1
                dtButton_Text_Right = Right(dtButton_Text_ORG, I)
                Dim J As Integer
                J = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)
                If dtText_Count_LB_B >= J Then
                    Exit For
                End If
            Next
            dtButton_Text_Left = dtButton_Text_Left & dtButton_Text_Right
        Else
            dtButton_Text_Left = dtButton_Text_ORG
        End If

        'テスト　10文字
        'ＡＡＡＡＡＡＡＡＡＡＧＨＩＪ'かかかかかかｶｶｶｶｶﾅﾆﾇﾈﾉ
        'ＡＡＡＡＡＡＡＡＡＡＧＨａｂｃｄｅｆｇｈｉｊ'かかかかかかｶｶｶｶｶﾅﾆﾇﾈﾉabcdefghig

    End Sub
End Module
