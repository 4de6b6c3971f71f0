''' <summary>
''' Builds a list of Windows special folders and turns the enabled ones into index entries that are
''' saved as the Windows index. Friend_Module_Windows_File_List_Make fills dtWindows_File with one
''' slot per known folder. Each slot holds the resolved path pieces, the last write time and an "A"
''' or "N" status taken from the dtOption_Windows_* flags.
''' Friend_Module_Master_Windows_File_Index_Check then acts on dtOption_Select_24: it either backs
''' up the existing index file, or it walks that list and writes one dtIndex_Windows entry per "A"
''' slot before copying and saving the parameters. Data moves only through module-level globals, so
''' the list must be filled before the index pass reads it. The icon and button helpers also read
''' and write shared dt* fields instead of taking arguments, so the order of assignments around each
''' call matters.
''' </summary>
Module Friend_Module_Windows_Index
    ''' <summary>
    ''' Acts on dtOption_Select_24. A value of 0 keeps a backup copy of the Windows index file and
    ''' stops there. A value of 1 rebuilds dtIndex_Windows from dtWindows_File and saves it. Any
    ''' other value leaves the file and the arrays untouched, because the Select has no Case Else.
    ''' </summary>
    Public Sub Friend_Module_Master_Windows_File_Index_Check() '起動時に、メインＩｎｄｅｘファイルの適合チェックを行う。

        Select Case dtOption_Select_24

            Case 0

                ' The entry count is zero after this branch, so the in-memory Windows index holds
                ' no entries and only the file on disk is preserved.
                dtIndex_Windows_Last_Entry = 0

                ' dcProgram_Proc_File_Name is a shared global, so it still names the Windows index
                ' file after this method returns.
                dcProgram_Proc_File_Name = dcProgram_Wind_File_Name

                ' When no index file exists yet there is nothing to back up, and the branch ends
                ' without touching the disk. The path is built by plain concatenation, so
                ' dcProgram_Proc_File_Dir has to end with a separator for the result to name a
                ' file inside that directory.
                If My.Computer.FileSystem.FileExists(dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name) Then

                    ' The previous backup is removed first. The backup name is the whole file name
                    ' with "_bk" appended: a file called index.dat is backed up as index.dat_bk,
                    ' not index_bk.dat.
                    If System.IO.File.Exists(dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name & "_bk") = True Then
                        My.Computer.FileSystem.DeleteFile(dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name & "_bk")
                    End If

                    ' Copies the current index to the backup name with overwrite allowed. After
                    ' this step exactly one backup exists, and it matches the file as it was when
                    ' the check ran. An exception from the delete or the copy is not caught here
                    ' and leaves this method.
                    My.Computer.FileSystem.CopyFile(dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name,
                                                  dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name & "_bk", True)

                End If

            ' Rebuild branch. The index is regenerated from the folder list on every call instead
            ' of being merged with the saved one, so entries are renumbered from 1 each time.
            Case 1

                ' The count also serves as the next free slot. A slot is claimed by incrementing
                ' the count and then writing at count - 1, so dtIndex_Windows stays dense from
                ' index 0 whatever gaps exist in dtWindows_File.
                dtIndex_Windows_Last_Entry = 0

                ' dtWindows_File is walked in its fixed folder order, and that order becomes the
                ' order of the index entries. dtIndex_Windows must have room for as many entries
                ' as there are "A" slots, which is at most dtWindows_File_Max_Entry.
                For dtWindows_List_Entry = 1 To dtWindows_File_Max_Entry

                    ' Only slots marked "A" by the list builder are indexed. "N" covers both
                    ' folders switched off in the options and folders whose path could not be
                    ' resolved. Example: statuses A, N, A in the first three slots produce two
                    ' entries, numbered 1 and 2, in slots 0 and 1.
                    If dtWindows_File(dtWindows_List_Entry - 1).Status = "A" Then

                        dtIndex_Windows_Last_Entry = dtIndex_Windows_Last_Entry + 1

                        ' Starting from dtIndex_Init clears every field an earlier run left in
                        ' this slot. Any field not set below, such as Line_Mode when its option is
                        ' out of range, therefore keeps the template's value instead of stale
                        ' data.
                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1) = dtIndex_Init
                        ' Entry is the 1-based position in the rebuilt index, which is the count
                        ' just incremented.
                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Entry = dtIndex_Windows_Last_Entry
                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Status = "A"
                        ' Each rebuilt entry starts with Anchor "N". The previous index file is
                        ' never read here, so no anchor setting carries over from it.
                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Anchor = "N"

                        ' dtOption_Select_04 picks the size type: 0 to 3 give "S", "M", "L" and
                        ' "X". dtOption_Select_25 picks one of three height columns. Together they
                        ' index a 4 by 3 table held in dtOption_Select_81 to dtOption_Select_92,
                        ' where the option number is 81 + type + 4 × column. Example: type 2 ("L")
                        ' with column 1 reads dtOption_Select_87 = 81 + 2 + 4.
                        Select Case dtOption_Select_04

                            Case 0

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Index_Type = "S"

                                ' The small type's heights sit in options 81, 85 and 89, four
                                ' apart because each column holds one value per size type.
                                Select Case dtOption_Select_25

                                    Case 0     '　初期設定

                                        ' CShort narrows the option to Short. A value outside the
                                        ' Short range, or one that cannot be converted, throws,
                                        ' and nothing in this method catches it.
                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_81)

                                    Case 1

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_85)

                                    Case 2

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_89)

                                    ' An out-of-range column choice is written back as 0 in the
                                    ' shared global. It is repaired for the rest of the loop and
                                    ' for anything that reads the options afterwards, and later
                                    ' entries take Case 0 directly.
                                    Case Else

                                        dtOption_Select_25 = 0

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_81)

                                End Select

                            Case 1

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Index_Type = "M"

                                ' The medium type reads its heights from options 82, 86 and 90 for
                                ' columns 0, 1 and 2.
                                Select Case dtOption_Select_25

                                    Case 0     '　初期設定

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_82)

                                    Case 1

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_86)

                                    Case 2

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_90)

                                    Case Else

                                        ' Same repair as for the small type: the column option is
                                        ' reset to 0 and the first medium height is used.
                                        dtOption_Select_25 = 0

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_82)

                                End Select

                            Case 2

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Index_Type = "L"

                                ' The large type reads its heights from options 83, 87 and 91 for
                                ' columns 0, 1 and 2.
                                Select Case dtOption_Select_25

                                    Case 0     '　初期設定

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_83)

                                    Case 1

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_87)

                                    Case 2

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_91)

                                    Case Else

                                        ' The column option is reset to 0 here as well, so the
                                        ' large type falls back to option 83.
                                        dtOption_Select_25 = 0

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_83)

                                End Select

                            Case 3

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Index_Type = "X"

                                ' The extra-large type reads its heights from options 84, 88 and
                                ' 92 for columns 0, 1 and 2.
                                Select Case dtOption_Select_25

                                    Case 0     '　初期設定

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_84)

                                    Case 1

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_88)

                                    Case 2

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_92)

                                    Case Else

                                        ' The reset to column 0 gives the extra-large type option
                                        ' 84.
                                        dtOption_Select_25 = 0

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_84)

                                End Select

                            ' Any size type outside 0 to 3 is treated as the small type, and the
                            ' height lookup below repeats the Case 0 block.
                            Case Else    '　初期設定

                                ' The reset changes the option itself, not just this entry, so
                                ' from the next entry on the value is 0 and Case 0 handles it.
                                dtOption_Select_04 = 0

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Index_Type = "S"

                                Select Case dtOption_Select_25

                                    Case 0     '　初期設定

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_81)

                                    Case 1

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_85)

                                    Case 2

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_89)

                                    Case Else

                                        dtOption_Select_25 = 0

                                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Height = CShort(dtOption_Select_81)

                                End Select

                        End Select

                        ' Option values 0, 1 and 2 map Line_Mode to "F", "D" and "P". There is no
                        ' Case Else, and unlike the size options an out-of-range value is not
                        ' reset, so Line_Mode keeps whatever dtIndex_Init holds for it.
                        Select Case dtOption_Select_12  ' シエイプラインモード

                            Case 0

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Line_Mode = "F"

                            Case 1

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Line_Mode = "D"

                            Case 2

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Line_Mode = "P"

                        End Select

                        ' The ID copied from the list slot decides which block fills the rest of
                        ' the entry. Any ID other than "C" or "W" leaves the entry counted and
                        ' stored with only the fields set above, and no button is made for it.
                        dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).ID = dtWindows_File(dtWindows_List_Entry - 1).ID

                        Select Case dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).ID

                            ' "C" entry: only Path comes from the list slot. File name, display
                            ' name, extension and Dir are fixed values for the control panel
                            ' executable.
                            Case "C" ' コントロールパネル

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Path = dtWindows_File(dtWindows_List_Entry - 1).Path
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).File_Name = "control.exe"
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Name = "* コントロールパネル"
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).File_Kaku = ".exe"
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Dir = "system"
                                ' Access_Date is stamped with the current time on every rebuild.
                                ' Folder entries instead take the folder's last write time, so
                                ' this date is the only one that changes each time the index is
                                ' rebuilt.
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Access_Date = Now() ' データ最新化日
                                ' Size holds the text "system" instead of a byte count, and Dir
                                ' uses the same marker, so neither field can be read as a real
                                ' size or directory for this entry.
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Size = "system"     ' システムコマンド

                                ' The program icon search takes its inputs through
                                ' dtParg_Icon_Name, dtParg_Icon_Kaku and dtParg_Icon_ID. It
                                ' answers through dtParg_Icon_Retuen, dtParg_Icon_Type and
                                ' dtParg_Icon_Number, so these three assignments must come before
                                ' the call.
                                dtParg_Icon_Name = dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).File_Name
                                dtParg_Icon_Kaku = dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).File_Kaku
                                dtParg_Icon_ID = dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).ID

                                Friend_Module_Prog_Icon_Search()

                                ' A "P" result means the program icon search supplied an icon. Any
                                ' other result falls back to a lookup by file extension alone.
                                If dtParg_Icon_Retuen = "P" Then

                                    dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Image_ID = dtParg_Icon_Type
                                    dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Image_Number = dtParg_Icon_Number

                                Else

                                    ' The extension search takes ".exe" through dtABC_Icon_Kaku
                                    ' and answers in dtABC_Icon_Type and dtABC_Icon_Number. Its
                                    ' result is used without any check.
                                    dtABC_Icon_Kaku = dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).File_Kaku

                                    Friend_Module_ABC_Icon_Search()

                                    dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Image_ID = dtABC_Icon_Type
                                    dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Image_Number = dtABC_Icon_Number

                                End If

                                ' Both extra lines are switched on for the control panel entry,
                                ' whereas folder entries below get Fuka_Line "N".
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Comment_Line = "Y"
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Fuka_Line = "Y"
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Color_Mode = "N"

                                ' The button maker works on dtIndex_Param, not on the array slot.
                                ' The entry is placed there first, and whatever the routine leaves
                                ' in dtIndex_Param is written back. Without the first copy it
                                ' would see the previous entry's data, and without the write-back
                                ' its changes would be lost.
                                dtIndex_Param = dtIndex_Windows(dtIndex_Windows_Last_Entry - 1)
                                Friend_Module_New_Index_Button_Make()
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1) = dtIndex_Param

                            ' "W" entry: a special folder, filled from the path pieces the list
                            ' builder stored in the slot.
                            Case "W" ' 特殊フォルダー

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Path = dtWindows_File(dtWindows_List_Entry - 1).Path
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).File_Name = dtWindows_File(dtWindows_List_Entry - 1).File
                                ' Folders carry no extension, so File_Kaku is empty, and Size is
                                ' left empty below.
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).File_Kaku = ""
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Dir = dtWindows_File(dtWindows_List_Entry - 1).Dir
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Name = dtWindows_File(dtWindows_List_Entry - 1).Name
                                ' Access_Date is the folder's last write time captured when the
                                ' list was built, not the time of this rebuild.
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Access_Date = dtWindows_File(dtWindows_List_Entry - 1).UData

                                ' Dir is empty when the path has no parent. GetDirectoryName gives
                                ' Nothing for a root such as "D:\", and VB's = treats Nothing as
                                ' equal to "", so Dir falls back to the root stored in RDir.
                                ' Example: Path "D:\" gives Dir "D:\" instead of an empty value.
                                If dtWindows_File(dtWindows_List_Entry - 1).Dir = "" Then

                                    dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Dir = dtWindows_File(dtWindows_List_Entry - 1).RDir

                                End If

                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Size = ""
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Comment_Line = "Y"
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Fuka_Line = "N"
                                ' Folder entries skip the icon searches and always use the fixed
                                ' folder image, ID "F" with number 8.
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Image_ID = "F"   ' フォルダ
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Image_Number = 8   ' フォルダ
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1).Color_Mode = "N"

                                ' Same round trip through dtIndex_Param as the control panel
                                ' entry, so the button maker sees the finished folder entry and
                                ' its changes are kept.
                                dtIndex_Param = dtIndex_Windows(dtIndex_Windows_Last_Entry - 1)
                                Friend_Module_New_Index_Button_Make()
                                dtIndex_Windows(dtIndex_Windows_Last_Entry - 1) = dtIndex_Param

                        End Select

                    End If

                Next

                ' The mode is set before the copy and save calls, so its value is in place when
                ' they run. Both calls run even when no slot was "A", in which case the count
                ' passed on is zero.
                dcProgram_Index_Proc_Mode = "Windows"

                ' Param_Copy runs before Param_Save. The rebuilt dtIndex_Windows and any options
                ' reset above are already in the globals when both run.
                Friend_Module_Master_Param_Copy()

                Friend_Module_Master_Param_Save()

        End Select

    End Sub


    ''' <summary>
    ''' Fills one dtWindows_File slot per position from 1 to dtWindows_File_Max_Entry. Positions 1
    ''' to 31 each map to one special folder, and any position above 31 is left untouched because
    ''' the Select has no Case Else. Each slot records the full path, its last segment (File), the
    ''' drive root (RDir), the parent (Dir), the last write time (UData) and a Status. Status is "A"
    ''' when the governing option flag is exactly "Y" and "N" otherwise, so "y" or an empty flag
    ''' also gives "N". Example: the path "C:\Users\Public\Documents" gives File "Documents", RDir
    ''' "C:\" and Dir "C:\Users\Public".
    ''' </summary>
    Public Sub Friend_Module_Windows_File_List_Make() ' WIndowsの固定フォルダーのリストを生成

        ' The loop index is 1-based and each slot is written at index - 1, matching the positions
        ' the index pass reads.
        For dtWindows_File_Loop = 1 To dtWindows_File_Max_Entry
            ' The Try sits inside the loop, so a failing folder affects only its own slot and the
            ' loop goes on with the next one. Only ArgumentException is caught, so any other
            ' exception from the path or time calls ends the whole method and leaves the remaining
            ' slots unfilled.
            Try

            ' The Cases differ only in the special-folder enum, Type, Name and option flag. Type
            ' groups folders that share one flag, so a single setting switches a whole group on or
            ' off.
            Select Case dtWindows_File_Loop

                ' Position 1 is the current user's desktop directory. It shares
                ' dtOption_Windows_Desktop with position 2.
                Case 1

                    ' Every slot built here gets ID "W", which the index pass handles as a folder
                    ' entry. No slot from this list reaches the "C" control panel block there.
                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Desktop"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* デスクトップ"
                    ' GetFolderPath returns "" when the folder is not present on this system. The
                    ' Path calls below then throw, and the Catch marks the folder "N".
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    ' UData is the folder's own last write time, which the index pass copies into
                    ' Access_Date.
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    ' Status depends on the flag alone. Whether the directory actually exists is
                    ' not tested, so any resolvable path with an enabled flag becomes "A".
                    If dtOption_Windows_Desktop = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 2 is the all-users desktop and is switched by the same Desktop flag as
                ' position 1.
                Case 2

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Desktop"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* デスクトップフォルダ（パブリック）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonDesktopDirectory)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Desktop = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 3 is the user's documents folder. It is the first of three positions, 3
                ' to 5, governed by dtOption_Windows_Documents.
                Case 3

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Documents"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* マイドキュメント"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Documents = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 4 is the all-users documents folder, under the same Documents flag.
                Case 4

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Documents"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* ドキュメントフォルダ（パブリック）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Documents = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 5, the recent items folder, is grouped under the Documents type and
                ' flag, so it is listed whenever documents are enabled.
                Case 5

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Documents"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* 最近使用したドキュメントのフォルダ"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.Recent)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Documents = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 6 is the user's music folder. It shares dtOption_Windows_Music with
                ' position 7.
                Case 6

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Music"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* ミュージックフォルダ"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Music = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 7 is the all-users music folder.
                Case 7

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Music"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* ミュージックフォルダ（パブリック）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonMusic)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Music = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 8 is the user's pictures folder. It shares dtOption_Windows_Pictures
                ' with position 9.
                Case 8

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Pictures"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* イメージフォルダ"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Pictures = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 9 is the all-users pictures folder.
                Case 9

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Pictures"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* イメージフォルダ（パブリック）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonPictures)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Pictures = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 10 is the user's videos folder. It shares dtOption_Windows_Videos with
                ' position 11.
                Case 10

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Videos"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* ビデオフォルダ"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.MyVideos)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Videos = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 11 is the all-users videos folder.
                Case 11

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Videos"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* ビデオフォルダ（パブリック）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonVideos)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Videos = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 12, the favorites folder, is the only slot governed by
                ' dtOption_Windows_Favorites.
                Case 12

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Favorites"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* お気に入り"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Favorites = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 13 is the roaming application data folder. It shares
                ' dtOption_Windows_Application with positions 14, 21 and 22. These four are not
                ' adjacent, so finding every member of a group means checking Type across all
                ' cases.
                Case 13

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Application"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* Application_Dataフォルダ（現在のローミングユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Application = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 14 is the application data folder for all users, under the Application
                ' flag.
                Case 14

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Application"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* Application_Dataフォルダ（全ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Application = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 15 is the user's start menu. Positions 15 to 18 all follow
                ' dtOption_Windows_Start.
                Case 15

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Start"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* [スタート]メニューフォルダ（ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Start = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 16 is the all-users start menu.
                Case 16

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Start"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* [スタート]メニューフォルダ（全ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartMenu)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Start = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 17 is the user's start menu programs folder.
                Case 17

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Start"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* [スタート]メニュープログラムフォルダ（ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Start = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 18 is the all-users start menu programs folder.
                Case 18

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Start"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* [スタート]メニュープログラムフォルダ（全ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonPrograms)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Start = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 19 is the user's startup folder. It shares dtOption_Windows_StartUp
                ' with position 20.
                Case 19

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "StartUp"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* [スタートアップ]フォルダ（ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_StartUp = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 20 is the all-users startup folder.
                Case 20

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "StartUp"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* [スタートアップ]フォルダ（全ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_StartUp = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 21 resolves CommonProgramFiles. It is switched by the Application flag,
                ' not by the Program Files flag used for positions 24 and 25.
                Case 21

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Application"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* 共有コンポーネントアプリケーション）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Application = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 22 resolves CommonProgramFilesX86, under the same Application flag as
                ' position 21.
                Case 22

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Application"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* 共有コンポーネント（64(b)アプリケーション）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFilesX86)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Application = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 23, the SendTo folder, is the only slot governed by
                ' dtOption_Windows_Sendto.
                Case 23

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Sendto"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* [送る]フォルダ"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.SendTo)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Sendto = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 24 resolves ProgramFiles. It shares dtOption_Windows_Program_Files with
                ' position 25.
                Case 24

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "ProgramFiles"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* Program Filesフォルダシステム）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Program_Files = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 25 resolves ProgramFilesX86, under the Program Files flag.
                Case 25

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "ProgramFiles"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* Program Filesフォルダ（64(b)システム）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Program_Files = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 26 resolves the System folder. It shares dtOption_Windows_File_System
                ' with position 27.
                Case 26

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "File_System"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* システムフォルダシステム）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.System)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_File_System = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 27 resolves SystemX86, under the File_System flag.
                Case 27

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "File_System"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* システムフォルダ（64(b)システム）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.SystemX86)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_File_System = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 28 is the user's administrative tools folder. It shares
                ' dtOption_Windows_Tools with position 29.
                Case 28

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Tools"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = " * 管理ツールフォルダ（ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.AdminTools)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Tools = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 29 is the all-users administrative tools folder.
                Case 29

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Tools"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = " * 管理ツールフォルダ（全ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonAdminTools)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Tools = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 30, the user profile root, is the only slot governed by
                ' dtOption_Windows_User_Profile. Its parent is the folder that holds all profiles,
                ' which ends up in Dir.
                Case 30

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "UserProfile"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* プロファイルフォルダ（ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_User_Profile = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

                ' Position 31 is the all-users templates folder. It is the only templates slot and
                ' the last position with a Case.
                Case 31

                    dtWindows_File(dtWindows_File_Loop - 1).ID = "W"
                    dtWindows_File(dtWindows_File_Loop - 1).Type = "Templates"
                    dtWindows_File(dtWindows_File_Loop - 1).Name = "* テンプレートフォルダ（全ユーザー）"
                    dtWindows_File_Path = Environment.GetFolderPath(Environment.SpecialFolder.CommonTemplates)
                    dtWindows_File(dtWindows_File_Loop - 1).Path = dtWindows_File_Path
                    dtWindows_File(dtWindows_File_Loop - 1).File = System.IO.Path.GetFileName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).RDir = System.IO.Path.GetPathRoot(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).Dir = System.IO.Path.GetDirectoryName(dtWindows_File_Path)
                    dtWindows_File(dtWindows_File_Loop - 1).UData = System.IO.File.GetLastWriteTime(dtWindows_File_Path)

                    If dtOption_Windows_Templates = "Y" Then
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "A"
                    Else
                        dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
                    End If

            End Select
            Catch ex As ArgumentException                    ' パスのないフォルダ（""）は一覧に出さない
                ' Fields written before the failing call keep their values, and only Status is
                ' forced to "N". That is enough, because the index pass checks Status before
                ' reading anything else from the slot.
                dtWindows_File(dtWindows_File_Loop - 1).Status = "N"
            End Try

        Next

    End Sub

End Module
