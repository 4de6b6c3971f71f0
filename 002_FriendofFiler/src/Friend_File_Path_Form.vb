' Reads either one file or the top level of one folder, builds an entry per item in a fixed array,
' and hands the entries to shared dt* variables for the rest of the program. Load picks Make or
' Read mode from dtPath_Form_Mode and starts a one-shot timer for it. Each item is copied into
' ptFolder_Param, formatted into button text by Friend_File_Path_Button_Make, and copied back into
' its slot. Each mode ends by starting the close timer, except when the folder holds more items
' than the limit; then the form grows to show a button that opens Explorer instead.
Imports System.IO

Public Class Friend_File_Path_Form

    ''' <summary>
    ''' Loop index shared by both copy loops that move ptFolder_Dmy slots into dtFolder_Data_Dmy.
    ''' </summary>
    Dim ptFolder_Loop_Entry As Short

    ''' <summary>
    ''' Set to "N", "E", "O" or "H": nothing found, all subfolders stored, more subfolders than the
    ''' cap, or the path rejected or failing on IO.
    ''' </summary>
    Dim ptFolder_Dir_Status As Char
    Dim ptFolder_Dir_Entry As Short
    Dim ptFolder_Dir_Start_Entry As Short
    Dim ptFolder_Dir_Ended_Entry As Short
    ''' <summary>
    ''' Cap on stored subfolders; folders past it are still counted in ptFolder_Dir_Entry but not
    ''' stored.
    ''' </summary>
    Dim ptFolder_Dir_Max_Entry As Short = 900

    ''' <summary>
    ''' Takes the same letters as the folder status, but for files, except that "H" is only set on
    ''' single entries, never here.
    ''' </summary>
    Dim ptFolder_File_Status As Char
    ''' <summary>
    ''' Counts every file enumerated, including ones past the cap, so the over-limit message can
    ''' report the true total.
    ''' </summary>
    Dim ptFolder_File_Entry As Integer
    Dim ptFolder_File_Start_Entry As Short
    Dim ptFolder_File_Ended_Entry As Short
    ''' <summary>
    ''' Room left for files after subfolders take their share of ptFolder_Data_Max_Entry.
    ''' </summary>
    Dim ptFolder_File_Max_Entry As Short

    ''' <summary>
    ''' 1-based first and last positions of stored entries; slot index is always position minus 1.
    ''' </summary>
    Dim ptFolder_Data_Start_Entry As Short
    Dim ptFolder_Data_Ended_Entry As Short
    Dim ptFolder_Data_Check_Entry As Short
    ''' <summary>
    ''' Shared cap for subfolders plus files; ptFolder_Dmy is declared 0 to 901, so positions 1 to
    ''' 900 fit in slots 0 to 899.
    ''' </summary>
    Dim ptFolder_Data_Max_Entry As Short = 900
    '-------------
    Dim ptFolder_Dmy(901) As Dummy_dtFolder_Data
    Dim ptFolder_00_Dmy As Dummy_dtFolder_Data
    ''' <summary>
    ''' Working copy handed to Friend_File_Path_Button_Make, which only reads and writes this field,
    ''' so callers copy a slot in and back out.
    ''' </summary>
    Dim ptFolder_Param As Dummy_dtFolder_Data
    '-------------
    Dim ptButton_Update_ORG_Len As Short
    Dim ptButton_Update_ORG_LenB As Short

    Dim ptButton_Text_ORG_Len As Short
    Dim ptButton_Text_ORG_LenB As Short

    Dim ptButton_Text_SET_Len As Short

    Dim ptButton_Text_ORG As String
    ''' <summary>
    ''' Date plus size (or date only for folders) shown on the button after the name; set by the
    ''' caller before each Button_Make.
    ''' </summary>
    Dim ptButton_Update As String
    Dim ptButton_Text_Right As String
    Dim ptButton_Text_CAT As String

    ''' <summary>
    ''' Lays out the small progress form, works out how many byte units fit on a 504-pixel button,
    ''' then starts the timer for the chosen mode.
    ''' </summary>
    Private Sub Friend_File_Path_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = dtFolder_Form_Top
        Me.Left = dtFolder_Form_Left
        ' Height 90 shows only the two labels; the Explorer button lies below this.
        Me.Height = 90

        Me.TopMost = True
        '--------------------------------------
        Folder_File_Vergion_Label.Text = dcProgram_Msg_Title
        Folder_File_Title_Label.Text = "[ " & dtPath_Form_Call_Path & " ]" & vbCrLf & "フォルダ、ファイルの読込み中"

        ' Friend_Module_Etc_Font_Text_Count reads dtETC_Text_Width and returns dtETC_Text_Count,
        ' the text budget Button_Make compares Shift-JIS byte counts against.
        dtFolder_Index_Height = dtOption_Select_13
        dtFolder_Index_Button_Width = 504
        dtETC_Text_Width = dtFolder_Index_Button_Width
        Friend_Module_Etc_Font_Text_Count()
        dtFolder_Index_Text_Count = dtETC_Text_Count

        ' Puts the button just under the visible area; it only shows when the over-limit case adds
        ' its height to the form.
        Folder_File_Button.Top = Me.Height + 4
        '--------------------------------------------------
        Select Case dtPath_Form_Mode
            ' Timers let the form paint its "reading" label before the blocking file system work
            ' runs; any other mode value starts no timer.
            Case "Make"
                Friend_File_Path_Make_Timer.Interval = 100
                Friend_File_Path_Make_Timer.Enabled = True
            ' Read mode lists the contents of the folder at dtPath_Form_Call_Path.
            Case "Read"
                Friend_File_Path_Read_Timer.Interval = 100
                Friend_File_Path_Read_Timer.Enabled = True
        End Select
        '--------------------------------------------------
    End Sub

    '------------------------------------------------------------------------
    'ＦＯＬＤＥＲ フォルダの中身を読み込み dtFolder_Data_Tableの為に書き込み
    '------------------------------------------------------------------------
    Private Sub Friend_File_Path_Make_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_File_Path_Make_Timer.Tick
        ' Disabled and disposed at once so the work runs a single time.
        Friend_File_Path_Make_Timer.Enabled = False
        Friend_File_Path_Make_Timer.Dispose()

        ' Both start as "N"; the attribute check below may turn the folder status to "H", which
        ' skips all building.
        ptFolder_File_Status = "N"
        ptFolder_Dir_Status = "N"

        ptFolder_Dir_Start_Entry = 0
        ptFolder_Dir_Ended_Entry = 0
        ptFolder_Dir_Entry = 0

        ' Make mode stores at most one entry, but the file cap still takes the full limit.
        ptFolder_File_Max_Entry = ptFolder_Data_Max_Entry
        ptFolder_File_Start_Entry = 0
        ptFolder_File_Ended_Entry = 0
        ptFolder_File_Entry = 0

        ptFolder_Data_Start_Entry = 0
        ptFolder_Data_Ended_Entry = 0

        Dim filea As IO.FileAttributes
        Dim file_size As Long
        Dim file_mb_kb As String

        Try
            filea = IO.File.GetAttributes(dtPath_Form_Call_Path)
            ' Checks run in order, so a read-only path is accepted even if it is also temporary;
            ' hidden or system wins over read-only.
            If (filea And FileAttributes.Hidden) = FileAttributes.Hidden Then
                ptFolder_Dir_Status = "H"
                dtPath_Form_Return = "Access"
                dtPath_Form_Sub_Return = "Hidden folder"

            ElseIf (filea And FileAttributes.System) = FileAttributes.System Then
                ptFolder_Dir_Status = "H"
                dtPath_Form_Return = "Access"
                dtPath_Form_Sub_Return = "System folder"
            ElseIf (filea And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                'Access
            ElseIf (filea And FileAttributes.Temporary) = FileAttributes.Temporary Then
                ptFolder_Dir_Status = "H"
                dtPath_Form_Return = "Access"
                dtPath_Form_Sub_Return = "Temporary folder"


            End If

        Catch ex As Exception
            ' Any failure reading attributes, such as a missing path, is reported as
            ' "Access"/"System IO" and nothing is published.
            ptFolder_Dir_Status = "H"
            dtPath_Form_Return = "Access"
            dtPath_Form_Sub_Return = "System IO"

        End Try


        '--------------------------------------------------
        If ptFolder_Dir_Status = "N" Then
            filea = 0
            '=========================================
            '==================================================================
            ptFolder_File_Ended_Entry = ptFolder_File_Ended_Entry + 1
            ' Both counters go from 0 to 1, so the single entry sits in slot 0 with position 1.
            ptFolder_Data_Ended_Entry = ptFolder_Data_Ended_Entry + 1
            '==================================================================
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Path = dtPath_Form_Call_Path
            ' "F" marks a file entry; Read mode uses "P" for subfolders.
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).ID = "F"
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Entry = ptFolder_Data_Ended_Entry

            ' "A" marks a slot that has full data; "H" is used for items that vanished between
            ' listing and reading.
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Status = "A"
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Name = System.IO.Path.GetFileName(dtPath_Form_Call_Path)
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Name = System.IO.Path.GetFileNameWithoutExtension(dtPath_Form_Call_Path)
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Kaku = System.IO.Path.GetExtension(dtPath_Form_Call_Path)
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Dir = System.IO.Path.GetDirectoryName(dtPath_Form_Call_Path)
            ' GetDirectoryName returns nothing for a root path, so the root itself is kept as Dir.
            If ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Dir = "" Then
                ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Dir = System.IO.Path.GetPathRoot(dtPath_Form_Call_Path)

            End If
            ' Sub_ID "L" marks .exe, .lnk and .url in upper or lower case only (".Exe" falls to
            ' "D"); everything else is "D".
            Select Case ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Kaku
                Case ".exe", ".EXE"
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID = "L"
                Case ".lnk", ".LNK"
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID = "L"
                Case ".url", ".URL"
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID = "L"
                Case Else
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID = "D"

            End Select
            '-------------
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).UP_Date = System.IO.File.GetLastWriteTime(dtPath_Form_Call_Path)
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Ac_Date = System.IO.File.GetLastAccessTime(dtPath_Form_Call_Path)
            '-------------
            file_size = FileLen(dtPath_Form_Call_Path)
            ' Size text: 500 gives "500 b"; 1536 gives 1536/1024 = 1.5, formatted "#.#0" as "1.50
            ' kb"; 3145728 gives "3.00 mb".
            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Size = file_size
            If file_size < 1024 Then
                file_mb_kb = Format(file_size, "#0") & " b"
            Else
                If file_size < 1024 * 1024 Then
                    file_mb_kb = Format(file_size / 1024, "#.#0") & " kb"
                Else
                    file_mb_kb = Format(file_size / 1024 / 1024, "#.#0") & " mb"
                End If
            End If

            '-------------
            ptButton_Update = " " & ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).UP_Date & " " & file_mb_kb
            '-------------
            Select Case ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Kaku
                ' Icons are made only for .exe and .lnk; .url is marked "L" but gets no icon here,
                ' and the item is passed through the dtIcon_Prog_* globals.
                Case ".exe", ".EXE", ".lnk", ".LNK"

                    dtIcon_Prog_ID = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID
                    dtIcon_Prog_Path = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Path
                    dtIcon_Prog_Name = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Name

                    dtIcon_Prog_File_Name = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Name
                    dtIcon_Prog_File_Kaku = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Kaku

                    Friend_Module_Icon_Program_Icon_Make()

                Case Else

            End Select

            '-------------
            ptFolder_Param = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1)

            ' Button_Make fills Line, Height and Button_Text on ptFolder_Param; the next line
            ' stores them back into the slot.
            Friend_File_Path_Button_Make()

            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1) = ptFolder_Param
            '-------------
            dtPath_Form_Return = "Read"
            '-------------
            ptFolder_Data_Start_Entry = 1
            ' The published range covers the single file; folder counters stay at zero.
            ptFolder_File_Start_Entry = 1
            ptFolder_File_Entry = 1
            '--------------------------------------------
            dtFolder_File_Status = ptFolder_File_Status
            ' Publishing is done only when the path was accepted; after a rejection the dt* data
            ' from any earlier run is left untouched.
            dtFolder_Dir_Status = ptFolder_Dir_Status

            dtFolder_Dir_Start_Entry = 0
            dtFolder_Dir_Ended_Entry = 0
            dtFolder_Dir_Entry = 0

            dtFolder_File_Max_Entry = ptFolder_Data_Max_Entry
            dtFolder_File_Start_Entry = ptFolder_File_Start_Entry
            dtFolder_File_Ended_Entry = ptFolder_File_Ended_Entry
            dtFolder_File_Entry = ptFolder_File_Entry

            dtFolder_Data_Start_Entry = ptFolder_Data_Start_Entry
            dtFolder_Data_Ended_Entry = ptFolder_Data_Ended_Entry


            ' Copies positions 1 to Ended into the shared dtFolder_Data_Dmy array, one slot per
            ' entry.
            For ptFolder_Loop_Entry = ptFolder_Data_Start_Entry To ptFolder_Data_Ended_Entry
                dtFolder_Data_Dmy(ptFolder_Loop_Entry - 1) = ptFolder_Dmy(ptFolder_Loop_Entry - 1)
            Next
        End If
        ' Closing is left to another timer tick so it happens after this handler returns.
        Friend_File_Path_Close_Timer.Interval = 100
        Friend_File_Path_Close_Timer.Enabled = True
    End Sub

    '------------------------------------------------------------------------
    'ＦＯＬＤＥＲ フォルダの中身を読み込み dtFolder_Data_Tableの為に書き込み
    '------------------------------------------------------------------------
    Private Sub Friend_File_Path_Read_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_File_Path_Read_Timer.Tick
        ' Stores visible subfolders first, then files, both sharing the 900-entry cap, and either
        ' publishes them or shows the over-limit message.
        Friend_File_Path_Read_Timer.Enabled = False
        Friend_File_Path_Read_Timer.Dispose()

        ' Only Data_Ended is reset here; the other counters are set from the loop results below.
        ptFolder_Data_Ended_Entry = 0
        '--------------------------------------------------
        ptFolder_Dir_Entry = 0
        ptFolder_Dir_Status = "N"
        '-------------------------------------------------
        Dim filea As IO.FileAttributes
        Dim file_size As Long
        Dim file_mb_kb As String

        Try
            ' Only the subfolder listing is inside Try; a failure there, such as access denied,
            ' returns "Access"/"System IO" and closes.
            For Each FolderPath As String In My.Computer.FileSystem.GetDirectories(
            dtPath_Form_Call_Path, FileIO.SearchOption.SearchTopLevelOnly, "*")
                filea = IO.File.GetAttributes(FolderPath)
                ' Hidden, system and temporary subfolders are skipped entirely and are not counted
                ' toward the cap.
                If (filea And FileAttributes.Hidden) = FileAttributes.Hidden Then
                ElseIf (filea And FileAttributes.System) = FileAttributes.System Then
                ElseIf (filea And FileAttributes.Temporary) = FileAttributes.Temporary Then
                Else
                    ' Counting goes on past the cap so the over-limit message can show the real
                    ' subfolder total.
                    ptFolder_Dir_Entry = ptFolder_Dir_Entry + 1
                    If ptFolder_Dir_Entry <= ptFolder_Dir_Max_Entry Then
                        ptFolder_Data_Ended_Entry = ptFolder_Data_Ended_Entry + 1
                        '--------------------------------------------------------------
                        ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Path = FolderPath
                        ' Entry stores the 1-based position, matching the slot index plus 1.
                        ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).ID = "P"
                        ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Entry = ptFolder_Data_Ended_Entry

                        ' A folder removed since the listing keeps only Path, ID and Entry and
                        ' gets status "H" with no button text.
                        If System.IO.Directory.Exists(FolderPath) = True Then
                            'Path ID Entry
                            '--------------------------------------------------
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Status = "A"
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID = "F"
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Name = System.IO.Path.GetFileName(FolderPath)
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Name = System.IO.Path.GetFileNameWithoutExtension(FolderPath)
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Dir = System.IO.Path.GetDirectoryName(FolderPath)
                            '------------------------------------------------
                            If ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Dir = "" Then
                                ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Dir = System.IO.Path.GetPathRoot(FolderPath)
                            End If

                            ' Folders show their last access time on the button, while files show
                            ' last write time plus size.
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).UP_Date = System.IO.File.GetLastWriteTime(FolderPath)
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Ac_Date = System.IO.File.GetLastAccessTime(FolderPath)

                            '-------------
                            ptButton_Update = " " & ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Ac_Date
                            '-------------

                            '-------------
                            ptFolder_Param = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1)

                            ' Same copy-in, format, copy-back pattern as for files.
                            Friend_File_Path_Button_Make()

                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1) = ptFolder_Param

                        Else
                            ' No Button_Make call for this entry, so Button_Text is left unset.
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Status = "H"
                        End If
                    End If

                End If
            Next FolderPath
        Catch ex As Exception
            ' Leaves before the file pass; nothing is published and the form closes.
            ptFolder_Dir_Status = "H"

            dtPath_Form_Return = "Access"
            dtPath_Form_Sub_Return = "System IO"
            Friend_File_Path_Close_Timer.Interval = 100
            Friend_File_Path_Close_Timer.Enabled = True
            Exit Sub
        End Try
        '----------------------------------------------------
        filea = 0
        '--------------------------------------------
        If ptFolder_Dir_Entry = 0 Then
            ' With no stored subfolders, files may use all 900 slots and start at position 1.
            ptFolder_Dir_Status = "N"
            ptFolder_Dir_Start_Entry = 0
            ptFolder_Dir_Ended_Entry = 0
            ptFolder_File_Max_Entry = ptFolder_Data_Max_Entry

        Else
            ' Subfolders all fit: they take positions 1 to N, and files get what remains, e.g. 120
            ' folders leave 900 - 120 = 780 file slots.
            If ptFolder_Dir_Entry <= ptFolder_Dir_Max_Entry Then
                ptFolder_Dir_Start_Entry = 1
                ptFolder_Dir_Ended_Entry = ptFolder_Data_Ended_Entry
                ptFolder_Dir_Status = "E"
                ptFolder_File_Max_Entry = ptFolder_Data_Max_Entry - ptFolder_Data_Ended_Entry
            Else
                ptFolder_Dir_Start_Entry = 1
                ptFolder_Dir_Ended_Entry = ptFolder_Data_Ended_Entry
                ' Over the cap, Data_Ended is already 900, so files get zero room; they are still
                ' counted below.
                ptFolder_Dir_Status = "O"
                ptFolder_File_Max_Entry = 0
            End If
        End If
        '-------------------------------------------------
        ptFolder_File_Entry = 0

        ' Files are listed with no attribute filter and outside the Try, so hidden files are
        ' included.
        For Each FilePath As String In System.IO.Directory.GetFiles(
        dtPath_Form_Call_Path, "*", IO.SearchOption.TopDirectoryOnly)
            ' Each file is counted, even beyond the room left, to report the total.
            ptFolder_File_Entry = ptFolder_File_Entry + 1
            '----------------------------------------------------
            If ptFolder_File_Entry <= ptFolder_File_Max_Entry Then
                ' Stored files follow the subfolders, at positions Dir_Ended+1 onward.
                ptFolder_Data_Ended_Entry = ptFolder_Data_Ended_Entry + 1
                '----------------------------------------------------
                ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Path = FilePath
                ' "F" distinguishes files from the "P" subfolder entries in the shared array.
                ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).ID = "F"
                ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Entry = ptFolder_Data_Ended_Entry
                '----------------------------------------------------
                '----------------------------------------------------
                If System.IO.File.Exists(FilePath) = True Then
                    ' Same fields and size text as in Make mode; a file gone since the listing
                    ' gets "H" in the Else branch.
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Status = "A"
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Name = System.IO.Path.GetFileName(FilePath)
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Name = System.IO.Path.GetFileNameWithoutExtension(FilePath)
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Kaku = System.IO.Path.GetExtension(FilePath)
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Dir = System.IO.Path.GetDirectoryName(FilePath)
                    '------------------------------------------------
                    If ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Dir = "" Then
                        ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Dir = System.IO.Path.GetPathRoot(FilePath)
                        '-------------------------------------------------
                    End If
                    ' Extension match is case-sensitive apart from the all-lower and all-upper
                    ' forms listed.
                    Select Case ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Kaku
                        Case ".exe", ".EXE"
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID = "L"
                        Case ".lnk", ".LNK"
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID = "L"
                        Case ".url", ".URL"
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID = "L"
                        Case Else
                            ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID = "D"

                    End Select
                    '-------------
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).UP_Date = System.IO.File.GetLastWriteTime(FilePath)
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Ac_Date = System.IO.File.GetLastAccessTime(FilePath)
                    '-------------
                    file_size = FileLen(FilePath)
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Size = file_size
                    If file_size < 1024 Then
                        file_mb_kb = Format(file_size, "#0") & " b"
                    Else
                        If file_size < 1024 * 1024 Then
                            file_mb_kb = Format(file_size / 1024, "#.#0") & " kb"
                        Else
                            file_mb_kb = Format(file_size / 1024 / 1024, "#.#0") & " mb"
                        End If
                    End If
                    '-------------
                    ptButton_Update = " " & ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).UP_Date & " " & file_mb_kb
                    '-------------
                    Select Case ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Kaku
                        ' Only .exe and .lnk files go through icon creation.
                        Case ".exe", ".EXE", ".lnk", ".LNK"

                            dtIcon_Prog_ID = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Sub_ID
                            dtIcon_Prog_Path = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Path
                            dtIcon_Prog_Name = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Name

                            dtIcon_Prog_File_Name = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Name
                            dtIcon_Prog_File_Kaku = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).File_Kaku

                            Friend_Module_Icon_Program_Icon_Make()

                        Case Else

                    End Select
                    '-------------
                    ptFolder_Param = ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1)

                    ' Formats the button for this file and stores the result in its slot.
                    Friend_File_Path_Button_Make()

                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1) = ptFolder_Param
                    '-------------------------------
                    '-------------------------------
                    '-------------
                Else
                    ' The slot keeps Path, ID and Entry only, with no name or button text.
                    ptFolder_Dmy(ptFolder_Data_Ended_Entry - 1).Status = "H"
                End If
                '-------------------------------------------
                '-------------------------------------
            End If
        Next
        '--------------------------------------------------------
        If ptFolder_File_Entry = 0 Then
            ' No files: the file range is reported as 0 to 0.
            ptFolder_File_Status = "N"
            ptFolder_File_Start_Entry = 0
            ptFolder_File_Ended_Entry = 0

        Else
            If ptFolder_File_Entry <= ptFolder_File_Max_Entry Then
                ' All files fit: e.g. 120 folders and 300 files give a file range of 121 to 420.
                ptFolder_File_Ended_Entry = ptFolder_Data_Ended_Entry
                ptFolder_File_Start_Entry = ptFolder_Dir_Ended_Entry + 1
                ptFolder_File_Status = "E"
            Else
                ' Too many files: e.g. 120 folders and 800 files store 780, range 121 to 900,
                ' status "O".
                ptFolder_File_Status = "O"
                ' If subfolders already overflowed, no files were stored, so the file range is
                ' cleared.
                If ptFolder_Dir_Status = "O" Then
                    ptFolder_File_Start_Entry = 0
                    ptFolder_File_Ended_Entry = 0

                Else
                    ptFolder_File_Ended_Entry = ptFolder_Data_Ended_Entry
                    ptFolder_File_Start_Entry = ptFolder_Dir_Ended_Entry + 1

                End If
            End If
        End If

        '-------------------------------------------------
        If ptFolder_Data_Ended_Entry > 0 Then
            ' Start is 0 only when nothing was stored; the normal path below sets it back to 1.
            ptFolder_Data_Start_Entry = 1

        Else
            ptFolder_Data_Start_Entry = 0
        End If

        ' Either overflow stops publishing: the return is "Table"/"Entry Over" and the label shows
        ' both counts against the cap.
        If ptFolder_Dir_Status = "O" Or ptFolder_File_Status = "O" Then
            dtPath_Form_Return = "Table"
            dtPath_Form_Sub_Return = "Entry Over"
            Folder_File_Title_Label.Text = "フォルダ及びファイル数が制限値をオーバーしました。" & vbCrLf &
                 dtPath_Form_Call_Path & vbCrLf &
                "フォルダ ： " & Format(ptFolder_Dir_Entry, "#,##0") & " 件  ファイル ： " &
                Format(ptFolder_File_Entry, "#,##0") & " 件" & vbCrLf &
                " 合計    ： " & Format(ptFolder_Dir_Entry + ptFolder_File_Entry, "#,##0") & " 件  制限　　 ： " &
                 Format(ptFolder_Data_Max_Entry, "#,##0") & " 件" & vbCrLf &
                "[Windows Exploer]を起動します。 "

            ' Growing the form by the button's height brings the Explorer button into view.
            Me.Height = Me.Height + Folder_File_Button.Height + 4
            Me.TopMost = True
            ' Exits without starting the close timer, so the form stays open until the button is
            ' clicked.
            Exit Sub
        Else
            ' Both statuses fit here, so the whole stored list is published.
            dtPath_Form_Return = "Read"
            ' Always 1 here; an empty folder publishes start 1, end 0, and the copy loop runs zero
            ' times.
            ptFolder_Data_Start_Entry = 1

            dtFolder_File_Status = ptFolder_File_Status
            dtFolder_Dir_Status = ptFolder_Dir_Status

            dtFolder_Dir_Start_Entry = ptFolder_Dir_Start_Entry
            dtFolder_Dir_Ended_Entry = ptFolder_Dir_Ended_Entry
            dtFolder_Dir_Entry = ptFolder_Dir_Entry

            ' Published file maximum is the full cap, not the room left after subfolders.
            dtFolder_File_Max_Entry = ptFolder_Data_Max_Entry
            dtFolder_File_Start_Entry = ptFolder_File_Start_Entry
            dtFolder_File_Ended_Entry = ptFolder_File_Ended_Entry
            dtFolder_File_Entry = ptFolder_File_Entry

            dtFolder_Data_Start_Entry = ptFolder_Data_Start_Entry
            dtFolder_Data_Ended_Entry = ptFolder_Data_Ended_Entry


            ' Copies positions 1 to Ended into dtFolder_Data_Dmy for the callers.
            For ptFolder_Loop_Entry = ptFolder_Data_Start_Entry To ptFolder_Data_Ended_Entry
                dtFolder_Data_Dmy(ptFolder_Loop_Entry - 1) = ptFolder_Dmy(ptFolder_Loop_Entry - 1)
            Next

        End If
        Friend_File_Path_Close_Timer.Interval = 100
        Friend_File_Path_Close_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Shared end of both modes: the timer is disposed, then the form closes and frees itself.
    ''' </summary>
    Private Sub Friend_File_Path_Close_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_File_Path_Close_Timer.Tick
        Friend_File_Path_Close_Timer.Enabled = False
        Friend_File_Path_Close_Timer.Dispose()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Only reachable in the over-limit case; opens the folder in Windows Explorer and closes the
    ''' form.
    ''' </summary>
    Private Sub Folder_File_Button_Click(sender As Object, e As EventArgs) Handles Folder_File_Button.Click
        Process.Start("EXPLORER.EXE", dtPath_Form_Call_Path)
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds ptFolder_Param's button text from File_Name and ptButton_Update, measuring in
    ''' Shift-JIS bytes against dtFolder_Index_Text_Count, and sets Line and Height.
    ''' </summary>
    Private Sub Friend_File_Path_Button_Make()
        ' Len counts characters, while the byte counts are the ones compared with the budget,
        ' because full-width characters take 2 bytes in Shift-JIS.
        ptButton_Update_ORG_Len = Len(ptButton_Update)
        ptButton_Update_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(ptButton_Update)
        '-------------------------
        ptButton_Text_ORG = ptFolder_Param.File_Name

        ptButton_Text_ORG_Len = Len(ptButton_Text_ORG)
        ptButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(ptButton_Text_ORG)
        '-------------------------
        '-------------------------
        If ptButton_Update_ORG_LenB + ptButton_Text_ORG_LenB > dtFolder_Index_Text_Count Then
            ' Name and date text do not fit on one line, so the layout uses two lines, and the
            ' name is measured again on its own.
            ptButton_Text_ORG = ptFolder_Param.File_Name

            ptButton_Text_ORG_Len = Len(ptButton_Text_ORG)
            ptButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(ptButton_Text_ORG)

            ' The name alone is too wide, so it is shortened to its head, an ellipsis, and as much
            ' of its tail as fits.
            If ptButton_Text_ORG_LenB > dtFolder_Index_Text_Count Then
                ' Keeps the first 20 characters; the three half-width dots take 1 byte each in
                ' Shift-JIS.
                ptButton_Text_CAT = Mid(ptButton_Text_ORG, 1, 20) & "･･･"

                Dim cat_len_b As Integer
                Dim right_b_number As Integer


                cat_len_b = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(ptButton_Text_CAT)

                ' Example: budget 60, a 100-character single-byte name gives head 20 + 3 = 23
                ' bytes, leaving 37 bytes for the tail.
                right_b_number = dtFolder_Index_Text_Count - cat_len_b
                ptButton_Text_SET_Len = ptButton_Text_ORG_Len - 20
                Dim set_rightlen_b As Integer
                ' Tries the longest tail first and stops at the first that fits, so the shown tail
                ' is as long as the byte budget allows.
                For i As Integer = ptButton_Text_SET_Len To 1 Step -1

                    ptButton_Text_Right = Microsoft.VisualBasic.Right(ptButton_Text_ORG, i)
                    set_rightlen_b = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(ptButton_Text_Right)

                    If right_b_number >= set_rightlen_b Then Exit For
                Next
                ' In the example, 23 + 37 = 60 bytes, exactly the budget.
                ptButton_Text_ORG = ptButton_Text_CAT & ptButton_Text_Right

                ' Two-line buttons get the full index height; the second line right-aligns the
                ' date text by padding with dtButton_Space and keeping the rightmost characters.
                ptFolder_Param.Line = 2
                ptFolder_Param.Height = dtFolder_Index_Height
                ptFolder_Param.Button_Text = ptButton_Text_ORG & vbCrLf &
                                             Microsoft.VisualBasic.Right(dtButton_Space & ptButton_Update,
                                                                                 dtFolder_Index_Text_Count)

            Else
                ptFolder_Param.Line = 2
                ptFolder_Param.Height = dtFolder_Index_Height
                ptFolder_Param.Button_Text = ptButton_Text_ORG & vbCrLf &
                                             Microsoft.VisualBasic.Right(dtButton_Space & ptButton_Update,
                                                                                 dtFolder_Index_Text_Count)

            End If
        Else
            Dim update_with_text_b As Integer
            Dim update_left_b As Integer

            update_with_text_b = ptButton_Text_ORG_LenB + ptButton_Update_ORG_LenB
            ' Example: budget 60, name 20 bytes, date text 25 bytes leaves 15 padding spaces
            ' between them.
            update_left_b = dtFolder_Index_Text_Count - update_with_text_b

            ptButton_Text_ORG = ptFolder_Param.File_Name &
                                   Microsoft.VisualBasic.Left(dtButton_Space, update_left_b) & ptButton_Update
            ' One-line buttons are 14 units shorter than two-line ones.
            ptFolder_Param.Line = 1
            ptFolder_Param.Height = dtFolder_Index_Height - 14
            ptFolder_Param.Button_Text = ptButton_Text_ORG

        End If

        '-----------------------------------------
        '------------------------------------------
        '-------------------------------------------
    End Sub
End Class
