''' <summary>
''' Helpers that return nothing and work only through module-level variables: the caller sets the
''' inputs, and each routine writes its results back to globals. They build the elapsed-time
''' message, find program and letter icons in preloaded tables, ensure the temporary folder exists,
''' and pick a character count for a text width. Counters are 1-based over 0-based arrays, so entry
''' n sits in slot n-1.
''' </summary>
Module Friend_Module_ETC_Process

    Public Sub Friend_Module_Etc_Sub_Time_Data_Make()
        '  経過表示時間
        Dim sysTimeSpan As TimeSpan

        ' 現在時刻取得
        dcProgram_Time_Now = DateTime.Now
        sysTimeSpan = dcProgram_Time_Now.Subtract(dcProgram_Time_Start)
        ' Whole days are folded into hours, so 1 day 2 h 3 min 4 s gives " 経過時刻 26時3分4秒", and
        ' leading units are dropped only while they are zero.
        If sysTimeSpan.Days * 24 + sysTimeSpan.Hours > 0 Then
            dcProgram_Time_Msg = " 経過時刻 " & (sysTimeSpan.Days * 24 + sysTimeSpan.Hours) & "時" & sysTimeSpan.Minutes & "分" & sysTimeSpan.Seconds & "秒"
        Else
            If sysTimeSpan.Minutes > 0 Then
                dcProgram_Time_Msg = " 経過時刻 " & sysTimeSpan.Minutes & "分" & sysTimeSpan.Seconds & "秒"
            Else
                If sysTimeSpan.Seconds > 0 Then
                    dcProgram_Time_Msg = " 経過時刻 " & sysTimeSpan.Seconds & "秒"
                Else
                    ' Spans under one second, or negative ones, still report 1 second.
                    dcProgram_Time_Msg = " 経過時刻 1秒"
                End If
            End If
        End If

    End Sub

    Public Sub Friend_Module_Prog_Icon_Search()
        '  Icon データーのサーチ
        dtParg_Icon_Retuen = "N"

        If dtParg_Icon_Last_Entry > 0 Then
            Dim strWork As String
            For dtParg_Icon_Entry = 1 To dtParg_Icon_Last_Entry
                ' Eファイル
                Select Case dtParg_Icon_ID
                    ' ID "L" matches on file name; otherwise only type "E" entries whose Kaku
                    ' equals "*" plus the extension match. A hit sets Retuen and Type to "P" and
                    ' Number to the 1-based entry, while no hit leaves Retuen "N" and the rest
                    ' untouched.
                    Case "L"c
                        If dtParg_Icon(dtParg_Icon_Entry - 1).File_Name = dtParg_Icon_Name Then
                            dtParg_Icon_Retuen = "P"
                            dtParg_Icon_Type = "P"
                            dtParg_Icon_Number = dtParg_Icon_Entry
                            Exit Sub
                        End If
                    Case Else
                        strWork = "*" & dtParg_Icon_Kaku
                        If dtParg_Icon(dtParg_Icon_Entry - 1).TID = "E" And dtParg_Icon(dtParg_Icon_Entry - 1).Kaku = strWork Then
                            dtParg_Icon_Retuen = "P"
                            dtParg_Icon_Type = "P"
                            dtParg_Icon_Number = dtParg_Icon_Entry
                            Exit Sub
                        End If
                End Select
            Next dtParg_Icon_Entry
        End If

    End Sub

    Public Sub Friend_Module_ABC_Icon_Search()
        ' A B C icon　の取得
        Dim strWork As String

        If dtABC_Icon_Kaku = "" Then
            dtABC_Icon_Type = "A"
            dtABC_Icon_Number = 27
        Else
            ' Only the second character (Chars index 1), upper-cased, is used, so a non-empty
            ' value needs at least two characters.
            dtABC_Icon_Kaku_ID = UCase(dtABC_Icon_Kaku(1))

            For dtABC_Icon_Number = 1 To dtIcon_ABC_Last_Entry
                If dtIcon_ABC(dtABC_Icon_Number - 1).Name = dtABC_Icon_Kaku_ID Then
                    Exit For
                End If
            Next dtABC_Icon_Number

            ' A loop that finishes without Exit For leaves the counter at Last_Entry+1, meaning no
            ' match, and this falls back to entry 27 like the empty case.
            If dtABC_Icon_Number > dtIcon_ABC_Last_Entry Then
                dtABC_Icon_Type = "A"
                dtABC_Icon_Number = 27
            Else
                dtABC_Icon_Type = "A"
            End If
        End If

    End Sub

    Public Sub Friend_Module_Etc_Sub_Temp_Dir_Check()
        '  一時的　テンポラリー Foulder の存在　チェック

        ' 一時ファイル保存場所
        If System.IO.Directory.Exists(dcProgram_Temp_File_Dir) = False Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_Temp_File_Dir)
        End If
    End Sub

    Public Sub Friend_Module_Etc_Font_Text_Count()

        '  text コントロールのpixel を計算する

        For dtFont_Dara_Entry = 1 To dtFont_Dara_Max_Entry
            ' Takes the lower of the two neighbouring widths that bracket the control width. For
            ' example, widths 100, 200, 300 and a control width of 250 pick entry 2 (slot 1). The
            ' test reads slot dtFont_Dara_Entry, so the table needs one slot past Max_Entry.
            If dtFont(dtFont_Dara_Entry - 1).Width <= dtETC_Text_Width And dtFont(dtFont_Dara_Entry).Width > dtETC_Text_Width Then
                Select Case dtOption_Select_25

                    Case 0
                        dtETC_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                        Exit For

                    Case 1
                        dtETC_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_095
                        Exit For

                    Case 2
                        dtETC_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_100
                        Exit For

                    ' An unknown size option is reset to 0 and uses Font_090.
                    Case Else
                        dtOption_Select_25 = 0
                        dtETC_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                        Exit For

                End Select

                Exit For
            End If
        Next

        ' If no pair brackets the width, the loop runs out and the last table entry is used.
        If dtFont_Dara_Entry > dtFont_Dara_Max_Entry Then
            Select Case dtOption_Select_25

                Case 0
                    dtETC_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090

                Case 1
                    dtETC_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_095

                Case 2
                    dtETC_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_100

                Case Else
                    dtOption_Select_25 = 0
                    dtETC_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090

            End Select

        End If

    End Sub

End Module
