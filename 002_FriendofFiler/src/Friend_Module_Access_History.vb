' Keeps a buffer of recent path accesses and writes it out as a .history text file.
' Friend_Module_History_Data_Update classifies dtHistory_Add_Path as a folder or a file and fills
' dtHistory_Data_Add. It stores the entry in dtHistory_Data at the next slot. Once 100 entries are
' held, it flushes them through Friend_Module_Historys_File_Output and resets the count. Both
' routines do nothing unless dtOption_Select_34 is 1, and they share dtHistory_Use_Entry as the
' count of filled slots.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Module Friend_Module_Access_History
    Public Sub Friend_Module_History_Data_Update()
        '********************************************************************************************************************
        '*  Module : Friend_Module_History_Data_Update
        '********************************************************************************************************************
        If dtOption_Select_34 = 1 Then
            dtHistory_Data_Add.Access_Date = Now()
            If Directory.Exists(dtHistory_Add_Path) Then
                ' Counting first makes the new entry's slot dtHistory_Use_Entry - 1, so the first
                ' entry after a flush goes to index 0.
                dtHistory_Use_Entry = dtHistory_Use_Entry + 1
                dtHistory_Data_Add.Access_Date = Now()
                dtHistory_Data_Add.Type = "F"c
                dtHistory_Data_Add.Path = dtHistory_Add_Path
            ElseIf File.Exists(dtHistory_Add_Path) Then
                dtHistory_Use_Entry = dtHistory_Use_Entry + 1
                dtHistory_Data_Add.Access_Date = Now()
                Dim Temp_Extension As String = Path.GetExtension(dtHistory_Add_Path)
                ' Only all-lower or all-upper extensions match; a mixed-case one such as .Exe
                ' falls to Case Else and is typed D. Path.GetExtension returns only the last
                ' extension, so a.tar.gz gives .gz.
                Select Case Temp_Extension
                    Case ".exe", ".EXE"
                        dtHistory_Data_Add.Type = "L"c
                    Case ".lnk", ".LNK"
                        dtHistory_Data_Add.Type = "L"c
                    Case ".url", ".URL"
                        dtHistory_Data_Add.Type = "U"c
                    Case ".htm", ".HTM"
                        dtHistory_Data_Add.Type = "U"c
                    Case ".html", ".HTML"
                        dtHistory_Data_Add.Type = "U"c
                    Case ".shtml", ".SHTML"
                        dtHistory_Data_Add.Type = "U"c
                    Case Else
                        dtHistory_Data_Add.Type = "D"c
                End Select
                dtHistory_Data_Add.Path = dtHistory_Add_Path
            Else
                ' A path that is neither an existing folder nor an existing file is cleared and
                ' not counted.
                dtHistory_Add_Path = ""
                Exit Sub
            End If
            '*  Write the work field
            dtHistory_Data(dtHistory_Use_Entry - 1) = dtHistory_Data_Add
            '
            If dtHistory_Use_Entry >= 100 Then
                Friend_Module_Historys_File_Output()
                dtHistory_Use_Entry = 0
            End If
        End If
    End Sub
    Public Sub Friend_Module_Historys_File_Output()
        '********************************************************************************************************************
        '*  Module : Friend_Module_Historys_File_Output
        '********************************************************************************************************************
        If dtOption_Select_34 = 1 Then
            Dim Temp_Out_String As String
            Dim Temp_Now_Date As String = Format(Now, "yyyyMMdd")            '       Year+Month+Day Format
            Dim Temp_Now_Time As String = Format(Now, "HHmmss")              '       Hour ;Minute:Second Format
            ' While the buffer is empty, nothing is written and no file is created.
            If dtHistory_Use_Entry < 1 Then Exit Sub
            '*  File Create Process
            If dtHistory_Use_Entry > dtHistory_Proc_Max_Entry Then
                dtHistory_Use_Entry = dtHistory_Proc_Max_Entry
            End If
            ' The name carries the timestamp to the second, so each flush normally makes a new
            ' file; the True append flag matters only when two flushes fall in the same second.
            Dim Temp_History_Path As String = dcProgram_History_File_Dir & "\" & "Hidtory_" & Temp_Now_Date & Temp_Now_Time & ".history"
            Using History_File_Writer As New StreamWriter(Temp_History_Path, True, System.Text.Encoding.Default)
                Try
                    '   History Infomation Write
                    For dtHistory_Entry = 1 To dtHistory_Use_Entry
                        dtHistory_Data_Read = dtHistory_Data(dtHistory_Entry - 1)
                        ' Each entry becomes three name,value lines, and the date is turned into
                        ' text using the current culture's formatting.
                        Temp_Out_String = "dtHistory_Access_Date," & dtHistory_Data_Read.Access_Date & vbCrLf
                        History_File_Writer.Write(Temp_Out_String)
                        Temp_Out_String = "dtHistory_Type       ," & dtHistory_Data_Read.Type & vbCrLf
                        History_File_Writer.Write(Temp_Out_String)
                        Temp_Out_String = "dtHistory_Path       ," & dtHistory_Data_Read.Path & vbCrLf
                        History_File_Writer.Write(Temp_Out_String)
                    Next
                    ' The closing marker has no line break after it.
                    Temp_Out_String = "dtHistory_Data_Ended ,"
                    History_File_Writer.Write(Temp_Out_String)
                Catch ex As Exception
                    dtHistory_File_Error = ex.Message
                    dtHistory_File_Status = "E"c
                End Try
            End Using
        End If
    End Sub
End Module
