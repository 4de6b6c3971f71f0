''' <summary>
''' Keeps a fixed-size in-memory ring of log records and flushes it to a text file. The two record
''' methods each append one record only when dcLog_Mode is "O" or "M", taking the text from
''' dcLog_Data and clearing it, and switch to "M" once the ring has wrapped. The output method
''' appends the buffered records oldest first to the log file and then empties the ring, so records
''' are overwritten only if more than dcLog_Max_Entry accumulate between flushes.
''' </summary>
Module Friend_Module_log

    Sub Friend_Module_Log_Sub_Debugi_Data()

        Dim dtLog_Data_Time As Date = Date.Now
        Dim dtLog_Time As String
        ' In any other mode nothing is recorded and dcLog_Data is left as it was.
        If dcLog_Mode = "O" Or dcLog_Mode = "M" Then
            dtLog_Time = dtLog_Data_Time.ToString("HHmmss")
            ' dcLog_Entry is the slot being written, while dcLog_Count is a serial number that no
            ' method here resets, so numbering continues across flushes.
            dcLog_Entry = dcLog_Entry + 1
            dcLog_Count = dcLog_Count + 1
            dcLog_List(dcLog_Entry - 1).Entry = dcLog_Count
            dcLog_List(dcLog_Entry - 1).Time = dtLog_Time & ":"
            dcLog_List(dcLog_Entry - 1).Data = dcLog_Data & " " & dcLog_Data_Sub
            dcLog_Data = ""
            dcLog_Data_Sub = ""
            Select Case dcLog_Mode
                Case "O"
                    ' When the last slot is filled the ring wraps: dcLog_Entry returns to 0 so the
                    ' next record overwrites slot 1, and "M" tells the output method that older
                    ' records follow the current slot.
                    If dcLog_Entry >= dcLog_Max_Entry Then
                        dcLog_Mode = "M"
                        dcLog_Entry = 0
                    End If
                Case Else
                    If dcLog_Entry >= dcLog_Max_Entry Then
                        dcLog_Mode = "M"
                        dcLog_Entry = 0
                    End If
            End Select
        End If
    End Sub

    Sub Friend_Module_Log_Sub_Memory_Data()

        Dim dtLog_Data_Time As Date = Date.Now
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess()
        Dim dtLog_Time As String
        If dcLog_Mode = "O" Or dcLog_Mode = "M" Then
            dtLog_Time = dtLog_Data_Time.ToString("HHmmss")
            dcLog_Entry = dcLog_Entry + 1
            dcLog_Count = dcLog_Count + 1
            Dim dtLog_Entry As String
            dtLog_Entry = CStr(dcLog_Count)
            ' The serial is padded to four digits by keeping its last four characters, so 7
            ' becomes "0007" and 12345 becomes "2345".
            dcLog_List(dcLog_Entry - 1).Entry = Right("000" & dtLog_Entry, 4)
            dcLog_List(dcLog_Entry - 1).Time = dtLog_Time & ":"
            ' Byte counts are divided by 1024 twice to give megabytes; dcLog_Data_Sub is cleared
            ' without being included.
            dcLog_List(dcLog_Entry - 1).Data = dcLog_Data & " 物理メモリ  " & Format(myProcess.WorkingSet64 / 1024 / 1024, "#.#0") & " mb,仮想メモリ  " & Format(myProcess.VirtualMemorySize64 / 1024 / 1024, "#.#0") & " MB"
            dcLog_Data = ""
            dcLog_Data_Sub = ""
            Select Case dcLog_Mode
                Case "O"
                    If dcLog_Entry >= dcLog_Max_Entry Then
                        dcLog_Mode = "M"
                        dcLog_Entry = 0
                    End If
                Case Else
                    If dcLog_Entry >= dcLog_Max_Entry Then
                        dcLog_Mode = "M"
                        dcLog_Entry = 0
                    End If
            End Select
        End If
        myProcess.Dispose()
    End Sub
    Sub Friend_Module_Log_Sub_Rireki_Data_Output()
        Dim strDATA As String
        Dim proc_entry As Integer
        ' Opened in append mode with the system default encoding, so each flush adds to the
        ' existing file, which is created even when nothing is written.
        Dim FILE_ID As New System.IO.StreamWriter(dcLog_File_Dir & dcLog_File_Name, True, System.Text.Encoding.Default)

        '履歴出力処理
        Select Case dcLog_Mode
            Case "O"    '初期（先頭から）
                If dcLog_Entry > 0 Then
                    For proc_entry = 1 To dcLog_Entry
                        strDATA = dcLog_List(proc_entry - 1).Entry & " " &
                                  dcLog_List(proc_entry - 1).Time &
                                  dcLog_List(proc_entry - 1).Data

                        strDATA = strDATA & Chr(13) & Chr(10)

                        FILE_ID.Write(strDATA)
                    Next

                    FILE_ID.Close()
                    dcLog_Entry = 0
                End If
            Case "M"
                If dcLog_Entry > 0 Then
                    ' After wrapping, the oldest records lie after the current slot: with
                    ' dcLog_Max_Entry 100 and dcLog_Entry 30, slots 31 to 100 are written, then 1
                    ' to 30.
                    For proc_entry = dcLog_Entry + 1 To dcLog_Max_Entry
                        strDATA = dcLog_List(proc_entry - 1).Entry & " " &
                                  dcLog_List(proc_entry - 1).Time &
                                  dcLog_List(proc_entry - 1).Data

                        strDATA = strDATA & Chr(13) & Chr(10)
                        FILE_ID.Write(strDATA)
                    Next
                    For proc_entry = 1 To dcLog_Entry
                        strDATA = dcLog_List(proc_entry - 1).Entry & " " &
                                  dcLog_List(proc_entry - 1).Time &
                                  dcLog_List(proc_entry - 1).Data

                        strDATA = strDATA & Chr(13) & Chr(10)

                        FILE_ID.Write(strDATA)
                    Next
                Else
                    ' dcLog_Entry 0 means the wrap has just happened, so slots 1 to
                    ' dcLog_Max_Entry are already oldest first.
                    For proc_entry = 1 To dcLog_Max_Entry
                        strDATA = dcLog_List(proc_entry - 1).Entry & " " &
                                  dcLog_List(proc_entry - 1).Time &
                                  dcLog_List(proc_entry - 1).Data

                        strDATA = strDATA & Chr(13) & Chr(10)
                        FILE_ID.Write(strDATA)
                    Next
                End If
                FILE_ID.Close()
                FILE_ID.Dispose()
                dcLog_Entry = 0
                ' Returning to "O" restarts normal filling from slot 1.
                dcLog_Mode = "O"
        End Select
        ' Covers the paths that skip Close, such as mode "O" with no records or any other mode.
        FILE_ID.Dispose()
    End Sub
End Module
