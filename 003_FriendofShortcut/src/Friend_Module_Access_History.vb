''' <summary>
''' Records each opened folder or file as a typed, time-stamped entry in the shared dtHistory_Data
''' array, flushes batches of entries to timestamped ".history" files, and later folds those files
''' into one master file to build the history index list. Friend_Module_History_List_Make drives the
''' merge. It reads the master if one exists, then repeatedly merges and deletes the oldest
''' ".history" file, rewrites the master, and turns the entries into dtIndex_History items. All
''' routines share module-level state: dtHistory_Use_Entry is the live count, dtHistory_Entry is a
''' loop index whose value is used after its loops end, and dtHistory_File_Status holds the file
''' status. Every file uses the same three-line record with a 22-character label, and the readers
''' split each line at character 23.
''' </summary>
Module Friend_Module_Access_History
    Public Sub Friend_Module_History_List_Make()

        ' Both counters start at zero so that the master read and the merge loop begin from an
        ' empty array.
        dtHistory_File_Count = 0
        dtHistory_Use_Entry = 0

        ' Sets dtHistory_File_Status to "A" only when the history directory already existed and
        ' holds the master file.
        Call Friend_Module_Access_History_File_Check()
        If dtHistory_File_Status = "A" Then
            '  マスターがある場合
            Call Friend_Module_History_Master_Data_Read()
        End If

        '  History_Dirのファイルをマスターに統合
        Do
            ' Each call merges and deletes the oldest ".history" file. dtHistory_File_Count is the
            ' number of such files found at the start of that call, so the loop ends on the call
            ' that finds none. With three files pending, the counts seen are 3, 2, 1 and 0, which
            ' makes four calls.
            Call Friend_Module_History_Data_Read()
        Loop Until dtHistory_File_Count = 0

        '  Indexリストの作成
        dtIndex_History_Use_Entry = 0
        ' Rewrites the master with at most dtHistory_Proc_Max_Entry entries, writing only those
        ' whose Status is "A". Entries marked "H" during the merge stay in the array and still
        ' reach the index below.
        Call Friend_Module_History_Master_Data_Save()

        If dtHistory_Use_Entry > 0 Then
            '  History_Data --> Index_Dataの転記
            dtIndex_History_Use_Entry = dtHistory_Use_Entry
            ' The index never holds more than dtHistory_Proc_Max_Entry items. For example, with
            ' 250 entries and a maximum of 200, only the first 200 in array order become items,
            ' and after a merge that order is newest first.
            If dtIndex_History_Use_Entry > dtHistory_Proc_Max_Entry Then
                dtIndex_History_Use_Entry = dtHistory_Proc_Max_Entry
            End If
            Call Friend_Module_Master_Index_Height_Size_Make()

            For dtHistory_Entry = 1 To dtIndex_History_Use_Entry
                ' Each item starts from dtIndex_Init, receives its 1-based position and its path,
                ' and is handed to the index builders through the shared dtIndex_Param.
                dtIndex_History(dtHistory_Entry - 1) = dtIndex_Init
                dtIndex_History(dtHistory_Entry - 1).Entry = dtHistory_Entry
                dtIndex_History(dtHistory_Entry - 1).Path = dtHistory_Data(dtHistory_Entry - 1).Path
                dtIndex_Param = dtIndex_History(dtHistory_Entry - 1)
                Call Friend_Module_New_Index_Make()
                ' These flags and Name are assigned after Friend_Module_New_Index_Make, so any
                ' values it left in these fields are replaced.
                dtIndex_Param.Comment_Line = "Y"
                dtIndex_Param.Fuka_Line = "N"
                ' --- ↓Low
                Dim Access_Date As DateTime = dtHistory_Data(dtHistory_Entry - 1).Access_Date
                ' The label shows the access time rather than the path: the short date, the
                ' 24-hour time with seconds, and the full weekday name, separated by spaces.
                dtIndex_Param.Name = Format(Access_Date, "Short Date") & " " & Format(Access_Date, "HH:mm:ss") & " " & Format(Access_Date, "dddd")
                ' --- ↑Low
                Call Friend_Module_New_Index_Button_Make()
                ' dtIndex_Param is copied back only after the button is made, and Mode is then set
                ' to "T" on the stored copy.
                dtIndex_History(dtHistory_Entry - 1) = dtIndex_Param
                dtIndex_History(dtHistory_Entry - 1).Mode = "T"
            Next dtHistory_Entry
        End If
        ' Clearing the count makes later Friend_Module_History_Data_Update calls fill the array
        ' again from slot 0, overwriting the merged entries.
        dtHistory_Use_Entry = 0

    End Sub

    Public Sub Friend_Module_History_Data_Update()
        ' Appends dtHistory_Add_Path as the next buffered entry. A path that is neither an
        ' existing directory nor an existing file is not added, and dtHistory_Add_Path is cleared.
        dtHistory_Data_Add.Access_Date = Now
        '  アイテムはファイル or ディレクトリ or 該当なし
        If System.IO.Directory.Exists(dtHistory_Add_Path) Then
            '  組み込む項目は Dir-背景-Folder
            dtHistory_Use_Entry = dtHistory_Use_Entry + 1
            dtHistory_Data_Add.Access_Date = Now
            dtHistory_Data_Add.Type = "F"
            dtHistory_Data_Add.Path = dtHistory_Add_Path
        ElseIf System.IO.File.Exists(dtHistory_Add_Path) Then
            '  組み込む項目は File --- Program Link URL 文書ファイル
            dtHistory_Use_Entry = dtHistory_Use_Entry + 1
            dtHistory_Data_Add.Access_Date = Now
            ' The extension must match exactly, so only all-lowercase or all-uppercase forms are
            ' recognised; ".Lnk", for example, becomes "D". Programs and shortcuts both get "L",
            ' and web pages and ".url" files get "U".
            Select Case System.IO.Path.GetExtension(dtHistory_Add_Path)
                Case ".exe", ".EXE"
                    dtHistory_Data_Add.Type = "L"       '   Link
                Case ".lnk", ".LNK"
                    dtHistory_Data_Add.Type = "L"       '   Shortcut Link
                Case ".url", ".URL"
                    dtHistory_Data_Add.Type = "U"       '   Web Site
                Case ".htm", ".HTM", ".html", ".HTML", ".shtml", ".SHTML"
                    dtHistory_Data_Add.Type = "U"       '   Web Site
                Case Else
                    dtHistory_Data_Add.Type = "D"       '   Document Type
            End Select

            dtHistory_Data_Add.Path = dtHistory_Add_Path
        Else
            dtHistory_Add_Path = ""
            Exit Sub

        End If
        ' The entry goes into the slot just counted, so slot dtHistory_Use_Entry - 1 holds the
        ' newest access.
        dtHistory_Data(dtHistory_Use_Entry - 1) = dtHistory_Data_Add

        '  ArrayDataがMaxの場合は保存する
        If dtHistory_Use_Entry >= 100 Then
            Call Friend_Module_History_File_Output()
            dtHistory_Use_Entry = 0
        End If

    End Sub

    Public Sub Friend_Module_Access_History_File_Check()

        ' **   アクセス履歴の存在チェックとIndex-mode出力ファイルのNext名の作成
        dtHistory_File_Status = "N"
        ' Zeroing the live count here also means that entries still unflushed are no longer
        ' counted.
        dtHistory_Use_Entry = 0

        dcProgram_History_Master_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Master_File
        ' A newly created directory cannot contain a master, so the routine returns with the
        ' status left at "N".
        If Not System.IO.Directory.Exists(dcProgram_History_File_Dir) Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_History_File_Dir)
            Exit Sub
        End If

        If System.IO.File.Exists(dcProgram_History_Master_Path) Then

            dtHistory_File_Status = "A"
        End If
    End Sub

    Public Sub Friend_Module_History_File_Output()
        Dim History_File As String
        Dim align_data As String
        Dim dateString As String
        Dim timeString As String

        ' The file name is precise only to the second. Two flushes within the same second produce
        ' the same name, and because the writer opens with append set to True, the second flush
        ' adds to that file instead of replacing it.
        dateString = Format(Now, "yyyyMMdd")
        timeString = Format(Now, "HHmmss")

        align_data = ""

        ' Nothing is written for an empty buffer, and a count above dtHistory_Proc_Max_Entry is
        ' cut down to that maximum.
        If dtHistory_Use_Entry < 1 Then Exit Sub
        If dtHistory_Use_Entry > dtHistory_Proc_Max_Entry Then
            dtHistory_Use_Entry = dtHistory_Proc_Max_Entry
        End If

        History_File = dcProgram_History_File_Dir & "\Hidtory_" & dateString & timeString & ".history"
        Dim objWriter As New System.IO.StreamWriter(History_File, True, System.Text.Encoding.Default)

        Try
            '  **   File-Dir data & Alignの編集
            For dtHistory_Entry = 1 To dtHistory_Use_Entry
                dtHistory_Data_Read = dtHistory_Data(dtHistory_Entry - 1)
                ' Each entry becomes three lines. Each label, padded with spaces to 22 characters
                ' including the comma, is exactly what the readers match with Left(…, 22).
                align_data = "dtHistory_Access_Date," & CStr(dtHistory_Data_Read.Access_Date) & vbCrLf
                objWriter.Write(align_data)

                align_data = "dtHistory_Type       ," & CStr(dtHistory_Data_Read.Type) & vbCrLf
                objWriter.Write(align_data)

                align_data = "dtHistory_Path       ," & dtHistory_Data_Read.Path & vbCrLf
                objWriter.Write(align_data)
            Next dtHistory_Entry

            ' The closing line has no newline and matches no field label, so the readers skip it.
            align_data = "dtHistory_Data_Ended ,"
            objWriter.Write(align_data)

        Catch ex As Exception
            ' A write failure is not rethrown. It is reported through dtHistory_File_Error and
            ' status "E", and the Finally block still closes the file.
            dtHistory_File_Error = ex.Message
            dtHistory_File_Status = "E"
        Finally
            If objWriter IsNot Nothing Then DirectCast(objWriter, IDisposable).Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Merges the ".history" file with the oldest last-write time into dtHistory_Data, deletes that
    ''' file, sorts the entries, and refreshes every entry's existence status.
    ''' </summary>
    Private Sub Friend_Module_History_Data_Read()
        '  History Dir 内の History data を読む
        Dim align_data As String
        Dim temp_data As String
        Dim str As String
        Dim data_len As Integer


        ' The count is reset first, so a missing or empty directory reports 0 and ends the
        ' caller's loop.
        dtHistory_File_Count = 0
        If Not System.IO.Directory.Exists(dcProgram_History_File_Dir) Then Exit Sub

        ' DirectoryInfoオブジェクトの作成
        Dim di As New System.IO.DirectoryInfo(dcProgram_History_File_Dir)
        '指定したディレクトリ内のすべてのファイルの情報を取得する
        Dim files As System.IO.FileInfo() = di.GetFiles()
        Dim f As System.IO.FileInfo
        Dim File_Name As String
        Dim File_Extension As String
        Dim File_LastWrite As DateTime

        '  "History"のファイル名とタイムスタンプを取得.最古スタンプを採用
        For Each f In files
            File_Name = f.Name
            File_Extension = f.Extension
            If File_Extension = ".history" Then
                dtHistory_File_Count = dtHistory_File_Count + 1
                File_LastWrite = f.LastWriteTime
                If dtHistory_File_Count > 1 Then
                    ' Because the comparison is ">=", when several files share the oldest
                    ' timestamp, the one listed last is chosen.
                    If dtHistory_File_Time >= File_LastWrite Then
                        dtHistory_File_Name = File_Name
                        dtHistory_File_Time = File_LastWrite
                    End If
                Else
                    dtHistory_File_Name = File_Name
                    dtHistory_File_Time = File_LastWrite
                End If

            End If

        Next
        If dtHistory_File_Count < 1 Then Exit Sub

        If dtHistory_Use_Entry > dtHistory_Proc_Max_Entry Then
            dtHistory_Use_Entry = dtHistory_Proc_Max_Entry
        End If
        dtHistory_Data_Count = 0
        File_Name = dcProgram_History_File_Dir & "\" & dtHistory_File_Name

        '  Historyファイルの読み込みとaray-dataの作成
        Using objReader As New System.IO.StreamReader(File_Name, System.Text.Encoding.Default)

            Do While objReader.Peek() <> -1

                '  **   ファイルリード＆レコード分解編集
                temp_data = objReader.ReadLine()
                ' Characters 1 to 22 are the label and everything from character 23 onward is the
                ' value. A line of 22 characters or fewer gives an empty value.
                If Len(temp_data) > 22 Then
                    data_len = Len(temp_data) - 22
                    align_data = Mid(temp_data, 23, data_len)
                Else
                    align_data = ""
                End If
                str = Left(temp_data, 22)
                Select Case str
                    Case "dtHistory_Access_Date,"
                        ' CDate parses the text that CStr wrote, so reading relies on the same
                        ' date format that was in effect when the file was written.
                        dtHistory_Data_Read.Access_Date = CDate(align_data)
                        dtHistory_Data_Read.Status = "A"
                    Case "dtHistory_Type       ,"
                        ' Only the first character of the value is kept as the type code.
                        dtHistory_Data_Read.Type = CChar(align_data)
                    Case "dtHistory_Path       ,"
                        ' The path line completes a record, so the merge happens here, using the
                        ' date and type read just before it.
                        dtHistory_Data_Count = dtHistory_Data_Count + 1
                        dtHistory_Data_Read.Path = align_data

                        ' An existing entry with the same type and path has its date updated only
                        ' when the file's time is later. Example: with 4 entries and no match, the
                        ' loop ends with dtHistory_Entry = 5, which is greater than 4, so the
                        ' record is appended as entry 5. With an empty array the loop never runs,
                        ' dtHistory_Entry is 1, and the record is appended as entry 1.
                        For dtHistory_Entry = 1 To dtHistory_Use_Entry
                            If dtHistory_Data(dtHistory_Entry - 1).Type = dtHistory_Data_Read.Type _
                                And dtHistory_Data(dtHistory_Entry - 1).Path = dtHistory_Data_Read.Path Then
                                If dtHistory_Data(dtHistory_Entry - 1).Access_Date >= dtHistory_Data_Read.Access_Date Then
                                    Exit For
                                End If
                                dtHistory_Data(dtHistory_Entry - 1).Access_Date = dtHistory_Data_Read.Access_Date
                                Exit For
                            End If
                        Next dtHistory_Entry
                        If dtHistory_Entry > dtHistory_Use_Entry Then
                            dtHistory_Use_Entry = dtHistory_Use_Entry + 1
                            dtHistory_Data(dtHistory_Use_Entry - 1).Access_Date = dtHistory_Data_Read.Access_Date
                            dtHistory_Data(dtHistory_Use_Entry - 1).Status = "A"
                            dtHistory_Data(dtHistory_Use_Entry - 1).Type = dtHistory_Data_Read.Type
                            dtHistory_Data(dtHistory_Use_Entry - 1).Path = dtHistory_Data_Read.Path
                        End If
                End Select

            Loop
        End Using

        '  Historyファイルの深制
        Call My.Computer.FileSystem.DeleteFile(File_Name)

        ' The file has already been deleted at this point, which is what lets the caller's loop
        ' finish. Sorting runs only when the file held at least one path record.
        If dtHistory_Data_Count > 0 Then
            '  Historyファイルにデータがある場合は時刻を調べ置き換え
            '  アクセス時刻でSort
            For dtHistory_Entry = 1 To dtHistory_Use_Entry - 1
                ' A pair is swapped when the earlier slot is older, so the array ends up newest
                ' first. Times 10, 30, 20 become 30, 10, 20 after the first pass and 30, 20, 10
                ' after the second.
                For dtHistory_Sort_Entry = dtHistory_Entry + 1 To dtHistory_Use_Entry
                    If dtHistory_Data(dtHistory_Entry - 1).Access_Date < dtHistory_Data(dtHistory_Sort_Entry - 1).Access_Date Then
                        dtHistory_Data_Read = dtHistory_Data(dtHistory_Sort_Entry - 1)
                        dtHistory_Data(dtHistory_Sort_Entry - 1) = dtHistory_Data(dtHistory_Entry - 1)
                        dtHistory_Data(dtHistory_Entry - 1) = dtHistory_Data_Read
                    End If
                Next dtHistory_Sort_Entry
            Next dtHistory_Entry
        End If

        ' ******   それぞれのNames-Pairsの状態を調べる。
        For dtHistory_Entry = 1 To dtHistory_Use_Entry
            ' The status of every entry is recomputed, not only the merged ones. "F" entries are
            ' checked as directories and all other types as files; each becomes "A" if it exists
            ' and "H" if it does not.
            Select Case dtHistory_Data(dtHistory_Entry - 1).Type
                Case "F"
                    If System.IO.Directory.Exists(dtHistory_Data(dtHistory_Entry - 1).Path) Then
                        dtHistory_Data(dtHistory_Entry - 1).Status = "A"
                    Else
                        dtHistory_Data(dtHistory_Entry - 1).Status = "H"
                    End If
                Case Else
                    If System.IO.File.Exists(dtHistory_Data(dtHistory_Entry - 1).Path) Then
                        dtHistory_Data(dtHistory_Entry - 1).Status = "A"
                    Else
                        dtHistory_Data(dtHistory_Entry - 1).Status = "H"
                    End If
            End Select
        Next dtHistory_Entry

    End Sub

    ''' <summary>
    ''' Loads the master into dtHistory_Data starting at slot 0 and ignores whatever was counted
    ''' before.
    ''' </summary>
    Public Sub Friend_Module_History_Master_Data_Read()
        '  HistoryMasterファイルの読み込みとaray-dataの作成
        '  History Dir 内の History data を読む
        Dim align_data As String
        Dim temp_data As String
        Dim str As String
        Dim data_len As Integer

        dtHistory_Use_Entry = 0
        dtHistory_Entry = 0

        Using objReader As New System.IO.StreamReader(dcProgram_History_Master_Path, System.Text.Encoding.Default)

            Do While objReader.Peek() <> -1
                '  **   ファイルリード＆レコード分解編集
                temp_data = objReader.ReadLine()
                If Len(temp_data) > 22 Then
                    data_len = Len(temp_data) - 22
                    align_data = Mid(temp_data, 23, data_len)
                Else
                    align_data = ""
                End If
                str = Left(temp_data, 22)
                Select Case str
                    Case "dtHistory_Access_Date,"
                        ' A date line opens a new entry, and the type and path lines that follow
                        ' fill that same entry, so records must appear in date, type, path order.
                        ' The closing "dtHistory_File_Ended ," line matches no label and is
                        ' ignored.
                        dtHistory_Entry = dtHistory_Entry + 1
                        dtHistory_Data(dtHistory_Entry - 1).Access_Date = CDate(align_data)
                        dtHistory_Data(dtHistory_Entry - 1).Status = "A"
                    Case "dtHistory_Type       ,"
                        dtHistory_Data(dtHistory_Entry - 1).Type = CChar(align_data)
                    Case "dtHistory_Path       ,"
                        dtHistory_Data(dtHistory_Entry - 1).Path = align_data
                End Select
            Loop
        End Using
        ' dtHistory_Entry now equals the number of date lines read, and that becomes the entry
        ' count.
        dtHistory_Use_Entry = dtHistory_Entry

    End Sub

    Public Sub Friend_Module_History_Master_Data_Delete()
        ' Entries are compared with the index list by path alone, and nothing changes when the
        ' index list is empty.
        If dtIndex_History_Use_Entry > 0 Then
            For dtHistory_Entry = 1 To dtHistory_Use_Entry
                For dtIndex_Entry = 1 To dtIndex_History_Use_Entry
                    If dtIndex_History(dtIndex_Entry - 1).Path = dtHistory_Data(dtHistory_Entry - 1).Path Then
                        ' An index item with status "A" keeps the entry, and "D" or "H" marks it
                        ' "D". For any other status the search continues.
                        Select Case dtIndex_History(dtIndex_Entry - 1).Status
                            Case "A"
                                Exit For
                            Case "D", "H"
                                dtHistory_Data(dtHistory_Entry - 1).Status = "D"
                                Exit For
                        End Select
                    End If
                Next dtIndex_Entry
                ' The loop runs past dtIndex_History_Use_Entry only when no matching item with
                ' status "A", "D" or "H" was found, so those entries are marked "D" as well.
                If dtIndex_Entry > dtIndex_History_Use_Entry Then dtHistory_Data(dtHistory_Entry - 1).Status = "D"
            Next dtHistory_Entry
        End If

    End Sub

    Public Sub Friend_Module_History_Master_Data_Save()

        Dim History_File As String
        Dim align_data As String

        ' Entries beyond dtHistory_Proc_Max_Entry are dropped from both the count and the file.
        If dtHistory_Use_Entry > dtHistory_Proc_Max_Entry Then
            dtHistory_Use_Entry = dtHistory_Proc_Max_Entry
        End If

        History_File = dcProgram_History_Master_Path
        ' Append is set to False, so every save replaces the master completely.
        Dim objWriter As New System.IO.StreamWriter(History_File, False, System.Text.Encoding.Default)
        Try
            '  **   File-Dir data & Alignの編集
            For dtHistory_Entry = 1 To dtHistory_Use_Entry
                dtHistory_Data_Read = dtHistory_Data(dtHistory_Entry - 1)
                ' Only entries with status "A" are written. This is how missing ("H") and removed
                ' ("D") items drop out of the master.
                Select Case dtHistory_Data_Read.Status
                    Case "A"
                        align_data = "dtHistory_Access_Date," & CStr(dtHistory_Data_Read.Access_Date) & vbCrLf
                        objWriter.Write(align_data)

                        align_data = "dtHistory_Type       ," & CStr(dtHistory_Data_Read.Type) & vbCrLf
                        objWriter.Write(align_data)

                        align_data = "dtHistory_Path       ," & dtHistory_Data_Read.Path & vbCrLf
                        objWriter.Write(align_data)
                End Select
            Next dtHistory_Entry

            ' The master ends with a different closing label from the ".history" files, but the
            ' readers ignore both.
            align_data = "dtHistory_File_Ended ,"
            objWriter.Write(align_data)

        Catch ex As Exception
            ' Errors are reported the same way as in Friend_Module_History_File_Output, and the
            ' file is still closed.
            dtHistory_File_Error = ex.Message
            dtHistory_File_Status = "E"
        Finally
            If objWriter IsNot Nothing Then DirectCast(objWriter, IDisposable).Dispose()
        End Try
    End Sub


End Module
