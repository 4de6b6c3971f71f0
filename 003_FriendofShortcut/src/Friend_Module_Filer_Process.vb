''' <summary>
''' Keeps a fixed-size table of process records, dtProcess_Proc, in which each record carries its
''' own 1-based entry number, and fills it from a text file whose path is in dtWatcher_Proc_Path.
''' Friend_Module_Process_Initilaize must run first so that every slot holds its entry number and
''' status "N". Friend_Module_Process_Data_Read parses the file into the shared dtProcess_Edit
''' record and matches it to a slot by process number, or claims a free slot through
''' Friend_Module_Process_Not_Use. It then deletes the file. Results pass through shared variables
''' such as dtProcess_Proc_Entry rather than return values, and dtProcess_Entry serves as the loop
''' counter in every routine.
''' </summary>
Module Friend_Module_Filer_Process

    ''' <summary>
    ''' Entry numbers are 1-based while the array is 0-based, so array index i holds Entry i+1. Proc
    ''' is not reset here.
    ''' </summary>
    Public Sub Friend_Module_Process_Initilaize()
        Dim Max_Entry As Short

        Max_Entry = dtProcess_Proc_Max_Entry
        For dtProcess_Entry = 1 To Max_Entry
            dtProcess_Proc(dtProcess_Entry - 1).Entry = dtProcess_Entry
            dtProcess_Proc(dtProcess_Entry - 1).Status = "N"
            dtProcess_Proc(dtProcess_Entry - 1).Process_No = 0
            dtProcess_Proc(dtProcess_Entry - 1).Start_Time = Nothing
            dtProcess_Proc(dtProcess_Entry - 1).Ended_Time = Nothing
            dtProcess_Proc(dtProcess_Entry - 1).Path = ""
        Next dtProcess_Entry

    End Sub


    ''' <summary>
    ''' Finds the first slot whose status is empty, "E" or "N", skipping any other status such as
    ''' "S". It reports that slot's 1-based index in dtProcess_Proc_Entry and sets
    ''' dtProcess_Proc_Return to "F". If no slot qualifies, the index stays 0 and the flag stays
    ''' "N".
    ''' </summary>
    Public Sub Friend_Module_Process_Not_Use()
        Dim Max_Entry As Short

        dtProcess_Proc_Entry = 0
        dtProcess_Proc_Return = "N"

        Max_Entry = dtProcess_Proc_Max_Entry
        For dtProcess_Entry = 1 To Max_Entry
            Select Case dtProcess_Proc(dtProcess_Entry - 1).Status
                Case ""
                    dtProcess_Proc_Return = "F"
                    dtProcess_Proc_Entry = dtProcess_Entry
                    Exit Sub
                Case "E"
                    dtProcess_Proc_Return = "F"
                    dtProcess_Proc_Entry = dtProcess_Entry
                    Exit Sub
                Case "N"
                    dtProcess_Proc_Return = "F"
                    dtProcess_Proc_Entry = dtProcess_Entry
                    Exit Sub
            End Select
        Next dtProcess_Entry

    End Sub


    ''' <summary>
    ''' Copies the whole dtProcess_Edit record into the slot named by its own Entry field, so Entry
    ''' must lie between 1 and dtProcess_Proc_Max_Entry.
    ''' </summary>
    Public Sub Friend_Module_Process_Status_Update()

        dtProcess_Entry = dtProcess_Edit.Entry
        dtProcess_Proc(dtProcess_Entry - 1) = dtProcess_Edit

    End Sub

    Public Sub Friend_Module_Process_Data_Read()
        Dim cpos As Integer
        Dim Dots() As Char
        Dim cdarea As String
        Dim chead As String
        Dim Line As String

        Dots = ","
        ' Each line is a 22-character label followed by its value. For example,
        ' "dtProcess_Process_No ,1234" is 26 characters long, so cpos is 4 and cdarea is "1234".
        ' Using closes the reader even when GoTo leaves the block, so the file is closed before
        ' DeleteFile runs.
        Using dReader As New System.IO.StreamReader(dtWatcher_Proc_Path, System.Text.Encoding.Default)
            Do While dReader.Peek <> -1                                                ' 読込が終わるまで繰り返す
                Line = dReader.ReadLine


                ' A line of 22 characters or fewer carries no value. A shorter line also gives a
                ' header that matches no label.
                If Len(Line) > 22 Then                                                          'データエリアが取得できる場合
                    cpos = Len(Line) - 22                                                       'データ長を求める
                    cdarea = Mid(Line, 23, cpos)                                                'データエリアを取得
                Else
                    cdarea = ""                                                                 'データエリアがない場合
                End If
                chead = Left(Line, 22)                                                          'ヘッダーを取得

                ' Fields missing from the file keep whatever dtProcess_Edit held before, because
                ' the record is not cleared before reading.
                Select Case chead
                    Case "Friend_of_Filer_Proc ,"                                               'プロセスの詳細
                        dtProcess_Edit.Proc = cdarea
                        Exit Select
                    Case "dtProcess_Process_No ,"                                               'プロセスのNo
                        dtProcess_Edit.Process_No = cdarea
                        Exit Select
                    Case "dtProcess_Path       ,"                                               'パス
                        dtProcess_Edit.Path = cdarea
                    ' A start or end time sets the status and stops reading, so any later lines
                    ' are ignored. If neither appears, the loop runs to the end of the file and
                    ' Status keeps its earlier value.
                    Case "dtProcess_Start_Time ,"                                               '開始時間
                        dtProcess_Edit.Start_Time = cdarea
                        dtProcess_Edit.Status = "S"                                             'ステータス　S
                        GoTo line_exit
                    Case "dtProcess_Ended_Time ,"                                               '終了時間
                        dtProcess_Edit.Ended_Time = cdarea
                        dtProcess_Edit.Status = "E"                                             'ステータス　E
                        GoTo line_exit
                End Select


            Loop
        End Using

line_exit:

        ' Looks for a slot with the same process number, so an end record updates the slot its
        ' start record filled.
        dtProcess_Proc_Entry = 0                                                            'プロセステーブルへのエントリー
        For dtProcess_Entry = 1 To dtProcess_Proc_Max_Entry                                     '最大エントリー回数
            If dtProcess_Proc(dtProcess_Entry - 1).Process_No = dtProcess_Edit.Process_No Then
                dtProcess_Proc_Entry = dtProcess_Entry
                Exit For
            End If
        Next dtProcess_Entry

        If dtProcess_Proc_Entry > 0 Then
            dtProcess_Proc(dtProcess_Proc_Entry - 1).Proc = dtProcess_Edit.Proc
            dtProcess_Proc(dtProcess_Proc_Entry - 1).Status = dtProcess_Edit.Status
            dtProcess_Proc(dtProcess_Proc_Entry - 1).Process_No = dtProcess_Edit.Process_No
            dtProcess_Proc(dtProcess_Proc_Entry - 1).Path = dtProcess_Edit.Path
            ' Only the time that matches the new status is copied, so an ended process keeps its
            ' recorded start time.
            Select Case dtProcess_Edit.Status
                Case "E"
                    dtProcess_Proc(dtProcess_Proc_Entry - 1).Ended_Time = dtProcess_Edit.Ended_Time
                Case "S"
                    dtProcess_Proc(dtProcess_Proc_Entry - 1).Start_Time = dtProcess_Edit.Start_Time
                    Exit Select
            End Select
        Else

            ' No slot has this process number, so the record claims the first slot not in use. If
            ' none is found, the record is dropped and only the file deletion follows.
            Friend_Module_Process_Not_Use()                                                     '未使用のプロセステーブルを取得
            If dtProcess_Proc_Entry > 0 Then
                dtProcess_Proc(dtProcess_Proc_Entry - 1).Proc = dtProcess_Edit.Proc
                dtProcess_Proc(dtProcess_Proc_Entry - 1).Status = dtProcess_Edit.Status
                dtProcess_Proc(dtProcess_Proc_Entry - 1).Process_No = dtProcess_Edit.Process_No
                dtProcess_Proc(dtProcess_Proc_Entry - 1).Path = dtProcess_Edit.Path
                ' A reused slot may still hold another process's times, so the time this record
                ' does not carry is cleared.
                Select Case dtProcess_Edit.Status
                    Case "E"
                        dtProcess_Proc(dtProcess_Proc_Entry - 1).Ended_Time = dtProcess_Edit.Ended_Time
                        dtProcess_Proc(dtProcess_Proc_Entry - 1).Start_Time = Nothing
                    Case "S"
                        dtProcess_Proc(dtProcess_Proc_Entry - 1).Start_Time = dtProcess_Edit.Start_Time
                        dtProcess_Proc(dtProcess_Proc_Entry - 1).Ended_Time = Nothing
                        Exit Select
                End Select
            End If
        End If

        ' The file is deleted whether or not a slot was found, so each file is read only once.
        My.Computer.FileSystem.DeleteFile(dtWatcher_Proc_Path)

    End Sub

End Module
