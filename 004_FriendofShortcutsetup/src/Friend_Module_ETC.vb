' Shared helpers that read and update module-level state declared elsewhere. They format elapsed
' run time into a message, look up an icon entry by name, and ensure the temp directory exists.
' They also record work-log lines into a fixed-size list and append that list to a file. The
' recorder and the writer share dcLog_Entry, dcLog_Count, dcLog_Mode and dcLog_List, and writing
' resets the entry counter so recording afterwards starts again at slot 1.
Option Strict On
Option Explicit On

Module Friend_Module_ETC
    Public Sub Friend_Module_Etc_Sub_Time_Data_Make()                                  '時刻作成
        dcProgram_Time_Now = Date.Now
        Dim ts As System.TimeSpan
        ts = dcProgram_Time_Now.Subtract(dcProgram_Time_Start)
        '***************************************************************************************
        If ts.Days * 24 + ts.Hours > 0 Then
            dcProgram_Time_Msg = " 経過時刻 " & (ts.Days * 24 + ts.Hours) & "時" & ts.Minutes & "分" & ts.Seconds & "秒"
            Exit Sub
        End If
        If ts.Minutes > 0 Then
            dcProgram_Time_Msg = " 経過時刻 " & ts.Minutes & "分" & ts.Seconds & "秒"
            Exit Sub
        End If

        If ts.Seconds > 0 Then
            dcProgram_Time_Msg = " 経過時刻 " & ts.Seconds & "秒"
            Exit Sub
        End If

        ' Elapsed time under one second is reported as 1 second, so the message never shows zero.
        dcProgram_Time_Msg = " 経過時刻 1秒"

        Exit Sub
    End Sub
#Disable Warning BC42105
    Public Sub Friend_Module_ABC_Icon_Search()
#Enable Warning BC42105
        ' The lookup key is the upper-cased element at index 1, compared exactly against each
        ' stored Name.
        dtABC_Icon_Kaku_ID = UCase(dtABC_Icon_Kaku(1))
        ' On a match the loop jumps out with dtABC_Icon_Number holding the 1-based position of the
        ' matching entry.
        For dtABC_Icon_Number = 1 To dtIcon_ABC_Last_Entry
            Select Case dtIcon_ABC(dtABC_Icon_Number - 1).Name
                Case Is = dtABC_Icon_Kaku_ID
#Disable Warning BC42105
                    GoTo ICON_ABC_REGIST
#Enable Warning BC42105
            End Select
        Next dtABC_Icon_Number
        dtABC_Icon_Type = "A"c                                                      'イメージ情報を移し替えただけ
        ' With no match the number falls back to 26; the type is "A" on both paths.
        dtABC_Icon_Number = 26
#Disable Warning BC42105
        GoTo ICON_ABC_REGIST_END
#Enable Warning BC42105
ICON_ABC_REGIST:
        dtABC_Icon_Type = "A"c
ICON_ABC_REGIST_END:

        Exit Sub
    End Sub

    Public Sub Friend_Module_Etc_Sub_Debugi_Data()                                  '作業情報記録
        Dim dcTime_Data As Date = Date.Now
        Dim DebugiTime As String
        ' Only modes "O" and "M" record; in any other mode dcLog_Data and dcLog_Data_Sub are left
        ' as they are.
        If dcLog_Mode = "O" Or dcLog_Mode = "M" Then
            '上書き・循環　設定のときは、ログ記録を行う
            DebugiTime = dcTime_Data.ToString("HHmmss")
            ' dcLog_Entry is the 1-based slot being written, while dcLog_Count keeps rising across
            ' wraps and numbers each line.
            dcLog_Entry = dcLog_Entry + 1
            dcLog_Count = dcLog_Count + 1
            dcLog_List(dcLog_Entry - 1).Entry = dcLog_Count
            dcLog_List(dcLog_Entry - 1).Time = DebugiTime & ":"
            dcLog_List(dcLog_Entry - 1).Data = dcLog_Data & " " & dcLog_Data_Sub
            dcLog_Data = ""                                                                     '記録データ消去
            dcLog_Data_Sub = ""
            Select Case dcLog_Mode                                                              '循環モードだったとき、データの書き出し
                Case "O"c
                    ' Both branches act the same way: once the last slot is filled, the mode
                    ' becomes circular and the next entry overwrites slot 1. For example, with a
                    ' maximum of 100, the 100th entry sets Entry to 0 and the 101st entry goes to
                    ' slot 1.
                    If dcLog_Entry >= dcLog_Max_Entry Then
                        dcLog_Mode = "M"c
                        dcLog_Entry = 0
                    End If
                Case Else
                    If dcLog_Entry >= dcLog_Max_Entry Then
                        dcLog_Mode = "M"c
                        dcLog_Entry = 0
                    End If
            End Select
        End If

        '***************************************************************************************
        Exit Sub
    End Sub

    Public Sub Friend_Module_Etc_Sub_Temp_Dir_Check()                                  'システム環境下のテンポラリまたはテンパディレクトリを確認し、取得する

        'ディレクトリの存在確認
        If System.IO.Directory.Exists(dcProgram_Temp_File_Dir) = False Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_Temp_File_Dir)
        End If

        '***************************************************************************************
        Exit Sub
    End Sub

    Public Sub Friend_Module_Etc_Sub_Rireki_Data_Output()                                  '履歴を書き出す
        Dim Reki_out As System.IO.StreamWriter =
               New System.IO.StreamWriter(dcLog_File_Dir & dcLog_File_Name, True, System.Text.Encoding.Default)       '書き込み
        Dim Out_Buffer As String
        Dim i As Integer
        ' Overwrite mode writes slots 1 to Entry; with Entry at 0 nothing is written.
        If dcLog_Mode = "O" Then
            If dcLog_Entry > 0 Then
                For i = 1 To dcLog_Entry
                    Out_Buffer = dcLog_List(i - 1).Entry & " " & dcLog_List(i - 1).Time & dcLog_List(i - 1).Data
                    Out_Buffer = Out_Buffer & ControlChars.CrLf
                    Reki_out.Write(Out_Buffer)
                Next
                Reki_out.Close()
                dcLog_Entry = 0                                                                                '次の動作のためにカウンタの初期化

            End If
#Disable Warning BC42105
            GoTo Now_DataOutput_End
#Enable Warning BC42105
        End If
        If dcLog_Mode = "M" Then
            If dcLog_Entry > 0 Then
                ' After a wrap, the slots past dcLog_Entry hold the oldest lines, so they are
                ' written first to keep time order. For example, with a maximum of 100 and Entry
                ' at 3, slots 4–100 are written, then slots 1–3.
                For i = (dcLog_Entry + 1) To dcLog_Max_Entry
                    Out_Buffer = dcLog_List(i - 1).Entry & " " & dcLog_List(i - 1).Time & dcLog_List(i - 1).Data
                    Out_Buffer = Out_Buffer & ControlChars.CrLf
                    Reki_out.Write(Out_Buffer)
                Next
                For i = 1 To dcLog_Entry
                    Out_Buffer = dcLog_List(i - 1).Entry & " " & dcLog_List(i - 1).Time & dcLog_List(i - 1).Data
                    Out_Buffer = Out_Buffer & ControlChars.CrLf
                    Reki_out.Write(Out_Buffer)
                Next
            Else
                ' Entry at 0 here means the wrap has just happened, so slots 1 to the maximum are
                ' already in time order.
                For i = 1 To dcLog_Max_Entry
                    Out_Buffer = dcLog_List(i - 1).Entry & " " & dcLog_List(i - 1).Time & dcLog_List(i - 1).Data
                    Out_Buffer = Out_Buffer & ControlChars.CrLf
                    Reki_out.Write(Out_Buffer)
                Next
            End If
            Reki_out.Close()
            dcLog_Entry = 0
            ' Returning to "O" makes the next recordings fill the list from slot 1 again.
            dcLog_Mode = "O"c
        End If
Now_DataOutput_End:
        ' This line is reached on every path, so the writer is closed even when nothing was
        ' written.
        Reki_out.Close()



        '***************************************************************************************
        Exit Sub
    End Sub

End Module
