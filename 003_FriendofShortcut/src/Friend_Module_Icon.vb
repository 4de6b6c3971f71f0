' Keeps global tables of picture icons and program shortcuts in step with files on disk and with
' the main form's image lists. Image files are matched by base name to fixed slots named
' Image_001, Image_002 and so on, then loaded into Friend_Image_ImageList, with item 6 of
' Friend_Control_ImageList as a placeholder for empty slots. Program entries come from a saved
' text parameter file (into dtExe_Prog) and from index master rows (into dtIcon_Prog), and both
' are then concatenated into dtParg_Icon, exe entries first. Saving appends to the parameter file,
' so Friend_Module_Icon_Param_File_Copy has to move the old file aside first or the new records
' land after the old ones.
Imports System.IO
Imports System.Text
Module Friend_Module_Icon
    Public Sub Friend_Module_Image_Icon_Read()
        Dim Dim_Arr_Files(5) As String             '真ん中(.以外)のファイル名
        Dim Dim_One_File As String                             'テンポラリー    
        Dim Dim_Full_Entry As String                             'テンポラリー  　　　　　　　　　　　　　　　　
        Dim Dim_Mess As String
        Dim Dim_File_Kaku As String                             'ファイル名の拡張子部分　　　　　　　　　　　　　　　　　　
        Dim Dim_File_Name_Len As Integer            'ファイル名の長さ　　
        Dim Dim_File_Kaku_Len As Integer            'ファイル名の拡張子部分の長さ　　　　　　　　　　　　　　　　　　
        Dim Dim_Left_Part_Len As Integer            'ファイル名の拡張子部分 除いた先頭部分の長さ
        Dim Dim_Left_Part_String As String
        Dim Dim_Entry_String As String
        Dim Dim_File_Temp As String
        Dim Dim_File_Extension As String

        ' Resets every slot before scanning, so a slot whose file has gone away reverts to status
        ' "N" with no image.
        For dtIcon_Image_Entry = 1 To dtIcon_Image_Last_Entry
            dtIcon_Image(dtIcon_Image_Entry - 1).Entry = dtIcon_Image_Entry
            dtIcon_Image(dtIcon_Image_Entry - 1).Status = "N"
            ' Zero-pads the slot number to three digits, e.g. entry 7 gives "007" and the name
            ' "Image_007"; from entry 1000 on only the last three digits remain.
            Dim_Entry_String = Right("000" & dtIcon_Image_Entry, 3)
            dtIcon_Image(dtIcon_Image_Entry - 1).Name = "Image_" & Dim_Entry_String
            dtIcon_Image(dtIcon_Image_Entry - 1).File_Name = ""
            dtIcon_Image(dtIcon_Image_Entry - 1).Kaku = ""
            dtIcon_Image(dtIcon_Image_Entry - 1).Image_Entry = 0
            dtIcon_Image(dtIcon_Image_Entry - 1).Image = Nothing
        Next
        ' Counts the image files recognised in this scan and gives each one its ordinal in
        ' Image_Entry.
        dtIcon_Image_Make_Entry = 0
        If Directory.Exists(dcProgram_Image_File_Dir) Then
            Dim Dim_Dir_Info As DirectoryInfo = New DirectoryInfo(dcProgram_Image_File_Dir)
            Dim Dim_Files As FileInfo() = Dim_Dir_Info.GetFiles
            ' Lets the form handle pending window messages after the directory listing is read.
            Application.DoEvents()
            For Each Dim_File_Info As FileInfo In Dim_Files
                Dim_Full_Entry = Dim_File_Info.Name
                Dim_File_Extension = Dim_File_Info.Extension
                Dim_File_Name_Len = Dim_Full_Entry.Length
                Dim_File_Kaku_Len = Dim_File_Extension.Length
                ' Strips the extension from the name: "Image_003.png" has length 13, the extension
                ' ".png" has length 4, so the first 9 characters, "Image_003", are compared with
                ' the slot names; a file with no extension is compared by its whole name.
                Dim_Left_Part_Len = Dim_File_Name_Len - Dim_File_Kaku_Len
                Dim_Left_Part_String = Mid(Dim_Full_Entry, 1, Dim_Left_Part_Len)
                ' Linear search for the slot of that name; if none matches, the loop counter ends
                ' at last entry + 1, which the check below uses to ignore the file.
                For dtIcon_Image_Entry = 1 To dtIcon_Image_Last_Entry
                    If dtIcon_Image(dtIcon_Image_Entry - 1).Name = Dim_Left_Part_String Then
                        Exit For
                    End If
                Next
                If dtIcon_Image_Entry <= dtIcon_Image_Last_Entry Then

                    ' The match is case-sensitive, so only all-lower or all-upper extensions
                    ' count; a mixed-case one such as ".Png" goes to Case Else and marks the slot
                    ' "N".
                    Select Case Dim_File_Extension

                        Case ".bmp", ".BMP"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Status = "S"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Type = "B"

                        Case ".jpg", ".jpeg", ".JPG", ".JPEG"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Status = "S"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Type = "J"

                        Case ".png", ".PNG"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Status = "S"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Type = "P"

                        Case ".gif", ".GIF"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Status = "S"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Type = "G"

                        Case ".ico", ".ICO"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Status = "S"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Type = "I"

                        Case Else
                            dtIcon_Image(dtIcon_Image_Entry - 1).Status = "N"
                            dtIcon_Image(dtIcon_Image_Entry - 1).Type = "N"

                    End Select

                    If dtIcon_Image(dtIcon_Image_Entry - 1).Status = "S" Then
                        Dim_File_Temp = dcProgram_Image_File_Dir & "\" & Dim_Full_Entry
                        dtIcon_Image(dtIcon_Image_Entry - 1).Path = dcProgram_Image_File_Dir & "\" & Dim_Full_Entry
                        dtIcon_Image(dtIcon_Image_Entry - 1).File_Name = Dim_Full_Entry
                        dtIcon_Image(dtIcon_Image_Entry - 1).Kaku = Dim_File_Extension
                        ' Image_Entry follows the order in which the directory returns files, not
                        ' slot order.
                        dtIcon_Image_Make_Entry += 1

                        dtIcon_Image(dtIcon_Image_Entry - 1).Image_Entry = dtIcon_Image_Make_Entry

                    End If

                End If
            Next
            ' Rebuilds the image list with exactly one image per slot, a loaded picture or the
            ' placeholder, so image list index i always belongs to slot i + 1.
            Friend_Main_Form.Friend_Image_ImageList.Images.Clear()
            dtImage_Last_Entry = 0

            For dtIcon_Image_Entry = 1 To dtIcon_Image_Last_Entry
                If dtIcon_Image(dtIcon_Image_Entry - 1).Status = "S" Then
                    dtImage_Last_Entry += 1
                    ' dtImage is filled only for loaded slots and packed from the start; Entry
                    ' records which slot each row came from.
                    dtImage(dtImage_Last_Entry - 1).Entry = dtIcon_Image_Entry
                    dtImage(dtImage_Last_Entry - 1).Name = dtIcon_Image(dtIcon_Image_Entry - 1).File_Name
                    Dim_File_Temp = dtIcon_Image(dtIcon_Image_Entry - 1).Path
                    ' The file image is copied into a new Bitmap and the original disposed at End
                    ' Using, so the image list holds its own copy and the file is not left locked
                    ' by Image.FromFile.
                    Using Dim_Load_Image As Image = Image.FromFile(Dim_File_Temp)
                        Friend_Main_Form.Friend_Image_ImageList.Images.Add(New Bitmap(Dim_Load_Image))
                    End Using
                Else
                    ' Placeholder for a slot with no usable file, keyed by its File_Name, which is
                    ' "" after the reset.
                    Friend_Main_Form.Friend_Image_ImageList.Images.Add(dtIcon_Image(dtIcon_Image_Entry - 1).File_Name, Friend_Main_Form.Friend_Control_ImageList.Images.Item(6))
                End If
            Next
            ' Copies by slot position: dtImage element i gets the image list item for slot i + 1,
            ' over all slots including placeholders, so dtImage needs at least as many elements as
            ' there are slots.
            For dtIcon_Image_Entry = 1 To dtIcon_Image_Last_Entry
                dtImage(dtIcon_Image_Entry - 1).Image = Friend_Main_Form.Friend_Image_ImageList.Images.Item(dtIcon_Image_Entry - 1)
            Next
        Else
            ' With no image directory the slots stay reset, the image list is left as it was, and
            ' the directory is created for later use.
            My.Computer.FileSystem.CreateDirectory(dcProgram_Image_File_Dir)
        End If

    End Sub
    ''' <summary>
    ''' Deletes every file directly inside the image directory; subdirectories are not read.
    ''' </summary>
    Public Sub Friend_Module_Icon_Delete()

        Dim Dim_One_File As String
        If Directory.Exists(dcProgram_Image_File_Dir) Then
            Dim Dim_Dir_Info As DirectoryInfo = New DirectoryInfo(dcProgram_Image_File_Dir)
            For Each Dim_chr_File As FileInfo In Dim_Dir_Info.GetFiles
                Dim_One_File = Dim_chr_File.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_Image_File_Dir & "\" & Dim_One_File)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Builds dtParg_Icon from both sources: with 2 exe rows and 3 program rows, positions 1 and 2
    ''' are TID "E" with TBL_Entry 1 and 2, and positions 3 to 5 are TID "P" with TBL_Entry 1 to 3,
    ''' so TID and TBL_Entry lead back to the source row.
    ''' </summary>
    Public Sub Friend_Module_Program_Icon_Update()
        dtParg_Icon_Entry = 0
        For dtExe_Prog_Entry = 1 To dtExe_Prog_Last_Entry
            dtParg_Icon_Entry += 1
            dtParg_Icon(dtParg_Icon_Entry - 1).Entry = dtParg_Icon_Entry
            dtParg_Icon(dtParg_Icon_Entry - 1).Status = dtExe_Prog(dtExe_Prog_Entry - 1).Status
            dtParg_Icon(dtParg_Icon_Entry - 1).TID = "E"
            dtParg_Icon(dtParg_Icon_Entry - 1).TBL_Entry = dtExe_Prog_Entry
            dtParg_Icon(dtParg_Icon_Entry - 1).Kaku = dtExe_Prog(dtExe_Prog_Entry - 1).Kaku
            dtParg_Icon(dtParg_Icon_Entry - 1).File_Name = dtExe_Prog(dtExe_Prog_Entry - 1).Exe_Prog
            dtParg_Icon(dtParg_Icon_Entry - 1).Path = dtExe_Prog(dtExe_Prog_Entry - 1).Path
            dtParg_Icon(dtParg_Icon_Entry - 1).Image = dtExe_Prog(dtExe_Prog_Entry - 1).Image
            ' The last-entry count is set only inside the loops, so when both source tables are
            ' empty it keeps the value it had before the call.
            dtParg_Icon_Last_Entry = dtParg_Icon_Entry
        Next

        For dtIcon_Prog_Entry = 1 To dtIcon_Prog_Last_Entry
            dtParg_Icon_Entry += 1
            dtParg_Icon(dtParg_Icon_Entry - 1).Entry = dtParg_Icon_Entry
            dtParg_Icon(dtParg_Icon_Entry - 1).Status = dtIcon_Prog(dtIcon_Prog_Entry - 1).Status
            dtParg_Icon(dtParg_Icon_Entry - 1).TID = "P"
            dtParg_Icon(dtParg_Icon_Entry - 1).TBL_Entry = dtIcon_Prog_Entry
            dtParg_Icon(dtParg_Icon_Entry - 1).Kaku = dtIcon_Prog(dtIcon_Prog_Entry - 1).Kaku
            dtParg_Icon(dtParg_Icon_Entry - 1).File_Name = dtIcon_Prog(dtIcon_Prog_Entry - 1).File_Name
            dtParg_Icon(dtParg_Icon_Entry - 1).Path = dtIcon_Prog(dtIcon_Prog_Entry - 1).Path
            dtParg_Icon(dtParg_Icon_Entry - 1).Image = dtIcon_Prog(dtIcon_Prog_Entry - 1).Image
            dtParg_Icon_Last_Entry = dtParg_Icon_Entry
        Next

    End Sub
    ''' <summary>
    ''' Reloads dtIcon_Prog from the index master and then rebuilds dtParg_Icon exactly as
    ''' Friend_Module_Program_Icon_Update does.
    ''' </summary>
    Public Sub Friend_Module_Program_Icon_Read()

        Dim Dim_File_Name As String
        Dim Dim_File_Temp As Icon
        Dim Dim_Bmp_Change1 As Bitmap
        ' Clears every row up to the maximum, not only the rows used last time.
        For dtIcon_Prog_Entry = 1 To dtIcon_Prog_Max_Entry
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Entry = dtIcon_Prog_Entry
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Status = "N"
            dtIcon_Prog(dtIcon_Prog_Entry - 1).File_Name = ""
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Kaku = ""
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Type = ""
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Path = ""
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Image = Nothing
        Next

        dtIcon_Prog_Entry = 0
        For dtIndex_Entry = 1 To dtIndex_Mast_Last_Entry
            If dtIcon_Prog_Entry > dtIcon_Prog_Max_Entry Then Exit For
            ' Only rows with status "A" and ID "L" become program icons; every other row is
            ' skipped.
            Select Case dtIndex_Mast(dtIndex_Entry - 1).Status
                Case "A"
                    Select Case dtIndex_Mast(dtIndex_Entry - 1).ID
                        Case "L"
                            dtIcon_Prog_Entry += 1
                            dtIcon_Prog(dtIcon_Prog_Entry - 1).Status = "A"
                            dtIcon_Prog(dtIcon_Prog_Entry - 1).Type = "P"
                            dtIcon_Prog(dtIcon_Prog_Entry - 1).Path = dtIndex_Mast(dtIndex_Entry - 1).Path
                            dtIcon_Prog(dtIcon_Prog_Entry - 1).File_Name = dtIndex_Mast(dtIndex_Entry - 1).File_Name
                            ' Stores the index master extension with a leading "*", so "exe"
                            ' becomes "*exe".
                            dtIcon_Prog(dtIcon_Prog_Entry - 1).Kaku = "*" & dtIndex_Mast(dtIndex_Entry - 1).File_Kaku
                            Dim_File_Name = dtIcon_Prog(dtIcon_Prog_Entry - 1).Path
                            If System.IO.File.Exists(Dim_File_Name) Then
                                ' Takes the icon Windows associates with the file and asks for the
                                ' 48x48 size; ToBitmap makes a separate bitmap, so both Icon
                                ' objects can be disposed right away.
                                Dim_File_Temp = Icon.ExtractAssociatedIcon(Dim_File_Name)
                                Dim Dim_Bmp_Change2 As Icon = New Icon(Dim_File_Temp, 48, 48)
                                Dim_Bmp_Change1 = Dim_Bmp_Change2.ToBitmap
                                Dim_File_Temp.Dispose()
                                Dim_Bmp_Change2.Dispose()
                                dtIcon_Prog(dtIcon_Prog_Entry - 1).Image = Dim_Bmp_Change1
                            Else
                                ' A path that no longer exists gets status "H" and the placeholder
                                ' image, so the row is kept but marked.
                                dtIcon_Prog(dtIcon_Prog_Entry - 1).Status = "H"
                                dtIcon_Prog(dtIcon_Prog_Entry - 1).Image = Friend_Main_Form.Friend_Control_ImageList.Images.Item(6)
                            End If
                            ' Set only when a row is added, so if no index master row matches,
                            ' dtIcon_Prog_Last_Entry keeps its earlier value even though the rows
                            ' were cleared.
                            dtIcon_Prog_Last_Entry = dtIcon_Prog_Entry
                        Case Else

                    End Select
                Case Else
            End Select
        Next

        dtParg_Icon_Entry = 0
        For dtExe_Prog_Entry = 1 To dtExe_Prog_Last_Entry
            dtParg_Icon_Entry += 1
            dtParg_Icon(dtParg_Icon_Entry - 1).Entry = dtParg_Icon_Entry
            dtParg_Icon(dtParg_Icon_Entry - 1).Status = dtExe_Prog(dtExe_Prog_Entry - 1).Status
            dtParg_Icon(dtParg_Icon_Entry - 1).TID = "E"
            dtParg_Icon(dtParg_Icon_Entry - 1).TBL_Entry = dtExe_Prog_Entry
            dtParg_Icon(dtParg_Icon_Entry - 1).Kaku = dtExe_Prog(dtExe_Prog_Entry - 1).Kaku
            dtParg_Icon(dtParg_Icon_Entry - 1).File_Name = dtExe_Prog(dtExe_Prog_Entry - 1).Exe_Prog
            dtParg_Icon(dtParg_Icon_Entry - 1).Path = dtExe_Prog(dtExe_Prog_Entry - 1).Path
            dtParg_Icon(dtParg_Icon_Entry - 1).Image = dtExe_Prog(dtExe_Prog_Entry - 1).Image
            dtParg_Icon_Last_Entry = dtParg_Icon_Entry
        Next

        For dtIcon_Prog_Entry = 1 To dtIcon_Prog_Last_Entry
            dtParg_Icon_Entry += 1
            dtParg_Icon(dtParg_Icon_Entry - 1).Entry = dtParg_Icon_Entry
            dtParg_Icon(dtParg_Icon_Entry - 1).Status = dtIcon_Prog(dtIcon_Prog_Entry - 1).Status
            dtParg_Icon(dtParg_Icon_Entry - 1).TID = "P"
            dtParg_Icon(dtParg_Icon_Entry - 1).TBL_Entry = dtIcon_Prog_Entry
            dtParg_Icon(dtParg_Icon_Entry - 1).Kaku = dtIcon_Prog(dtIcon_Prog_Entry - 1).Kaku
            dtParg_Icon(dtParg_Icon_Entry - 1).File_Name = dtIcon_Prog(dtIcon_Prog_Entry - 1).File_Name
            dtParg_Icon(dtParg_Icon_Entry - 1).Path = dtIcon_Prog(dtIcon_Prog_Entry - 1).Path
            dtParg_Icon(dtParg_Icon_Entry - 1).Image = dtIcon_Prog(dtIcon_Prog_Entry - 1).Image
            dtParg_Icon_Last_Entry = dtParg_Icon_Entry
        Next

    End Sub
    ''' <summary>
    ''' Writes each exe entry whose status is not "D" as six lines. Every label is padded to 18
    ''' characters ending in a comma, so the value starts at column 19, where
    ''' Friend_Module_Icon_Param_Read cuts it. The file is opened for append in the system default
    ''' code page.
    ''' </summary>
    Public Sub Friend_Module_Icon_Param_Save()


        Dim Dim_Out_File As String = dcProgram_Proc_File_Dir & dcProgram_Icon_File_Name

        Dim Dim_Write_Line As String


        Dim Dim_Out As StreamWriter = New StreamWriter(Dim_Out_File, True, System.Text.Encoding.Default)

        For dtExe_Prog_Entry = 1 To dtExe_Prog_Last_Entry

            Select Case dtExe_Prog(dtExe_Prog_Entry - 1).Status
                Case "D"
                Case Else
                    ' The number written here is not read back; the reader renumbers rows in file
                    ' order.
                    Dim_Write_Line = "dtExe_Prog_Entry ," & dtExe_Prog(dtExe_Prog_Entry - 1).Entry
                    Dim_Out.WriteLine(Dim_Write_Line)

                    Dim_Write_Line = "dtExe_Prog_Status," & dtExe_Prog(dtExe_Prog_Entry - 1).Status
                    Dim_Out.WriteLine(Dim_Write_Line)

                    Dim_Write_Line = "dtExe_Prog_Kaku  ," & dtExe_Prog(dtExe_Prog_Entry - 1).Kaku
                    Dim_Out.WriteLine(Dim_Write_Line)

                    Dim_Write_Line = "dtExe_Prog_Prog  ," & dtExe_Prog(dtExe_Prog_Entry - 1).Exe_Prog
                    Dim_Out.WriteLine(Dim_Write_Line)

                    Dim_Write_Line = "dtExe_Prog_Path  ," & dtExe_Prog(dtExe_Prog_Entry - 1).Path
                    Dim_Out.WriteLine(Dim_Write_Line)

                    ' End marker for a record; the reader recognises it and ignores it.
                    Dim_Write_Line = "dtExe_Prog_Ended ," & dtExe_Prog(dtExe_Prog_Entry - 1).Entry & " *******************************************"
                    Dim_Out.WriteLine(Dim_Write_Line)
            End Select
        Next

        ' Closing flushes the buffered lines to disk.
        Dim_Out.Close()
    End Sub
    ''' <summary>
    ''' Each "dtExe_Prog_Entry ," line starts a new row with defaults, and the field lines after it
    ''' fill that latest row, so a field line is only valid after an entry line.
    ''' </summary>
    Public Sub Friend_Module_Icon_Param_Read()
        Dim Dim_Line_Data As String

        dtExe_Prog_Last_Entry = 0
        If Directory.Exists(dcProgram_Proc_File_Dir) Then
            Dim Dim_File_Name As String = dcProgram_Proc_File_Dir & dcProgram_Icon_File_Name
            If My.Computer.FileSystem.FileExists(Dim_File_Name) Then
                Dim Dim_File As StreamReader = New StreamReader(Dim_File_Name, System.Text.Encoding.Default)
                Dim Dim_Substring As String
                Dim Dim_Search_Chr As String
                Do While Dim_File.Peek >= 0
                    Dim_Line_Data = Dim_File.ReadLine()
                    ' The value is everything from column 19 on, e.g. "dtExe_Prog_Path
                    ' ,C:\Tools\a.exe" gives "C:\Tools\a.exe"; a line of 18 characters or fewer
                    ' gives "".
                    If Len(Dim_Line_Data) > 18 Then
                        Dim Dim_Len As Integer = Len(Dim_Line_Data) - 18
                        Dim_Substring = Mid(Dim_Line_Data, 19, Dim_Len)
                    Else
                        Dim_Substring = ""
                    End If
                    Dim_Search_Chr = Left(Dim_Line_Data, 18)
                    Select Case Dim_Search_Chr
                        Case "dtExe_Prog_Entry ,"
                            dtExe_Prog_Last_Entry += 1
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Entry = dtExe_Prog_Last_Entry
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Status = "N"
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Kaku = ""
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Exe_Prog = ""
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Path = ""
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Image = Nothing
                        Case "dtExe_Prog_Status,"
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Status = Dim_Substring
                        Case "dtExe_Prog_Kaku  ,"
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Kaku = Dim_Substring
                        Case "dtExe_Prog_Prog  ,"
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Exe_Prog = Dim_Substring
                        Case "dtExe_Prog_Path  ,"
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Path = Dim_Substring
                        Case "dtExe_Prog_Ended ,"
                        Case Else
                    End Select
                Loop
                Dim_File.Close()
            Else
                ' With no parameter file the table stays empty; with no directory at all the code
                ' falls through to the check below with a count of zero.
                Exit Sub
            End If
        End If

        ' Status and name are worked out again from disk for every loaded row, so the saved status
        ' and program name are replaced either way.
        If dtExe_Prog_Last_Entry > 0 Then
            Dim Dim_Bmp_Change1 As Bitmap
            Dim Dim_Bmp_Chg_Name As String
            Dim Dim_Bmp_Change2 As Icon
            For dtExe_Prog_Entry = 1 To dtExe_Prog_Last_Entry
                Dim_Bmp_Chg_Name = dtExe_Prog(dtExe_Prog_Entry - 1).Path
                If System.IO.File.Exists(Dim_Bmp_Chg_Name) Then
                    dtExe_Prog(dtExe_Prog_Entry - 1).Status = "A"
                    ' The displayed program name is taken from the saved path, e.g.
                    ' "C:\Tools\a.exe" gives "a.exe".
                    dtExe_Prog(dtExe_Prog_Entry - 1).Exe_Prog = Path.GetFileName(Dim_Bmp_Chg_Name)
                    Dim_Bmp_Change2 = Icon.ExtractAssociatedIcon(Dim_Bmp_Chg_Name)
                    Dim Dim_Bmp_Change3 As Icon = New Icon(Dim_Bmp_Change2, 48, 48)
                    Dim_Bmp_Change1 = Dim_Bmp_Change3.ToBitmap
                    Dim_Bmp_Change2.Dispose()
                    Dim_Bmp_Change3.Dispose()
                    dtExe_Prog(dtExe_Prog_Entry - 1).Image = Dim_Bmp_Change1
                Else
                    ' A saved path that no longer exists gets status "H" and the placeholder
                    ' image.
                    dtExe_Prog(dtExe_Prog_Entry - 1).Status = "H"
                    dtExe_Prog(dtExe_Prog_Entry - 1).Image = Friend_Main_Form.Friend_Control_ImageList.Images.Item(6)
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Rotates the parameter file: any old "_bk" copy is removed, the current file is copied to
    ''' "_bk" and then deleted, so the next save starts an empty file. The directory and file name
    ''' are joined with no separator added. If the directory is missing it is only created, and
    ''' nothing is done when the file is missing.
    ''' </summary>
    Public Sub Friend_Module_Icon_Param_File_Copy()
        If Directory.Exists(dcProgram_Proc_File_Dir) Then
            If My.Computer.FileSystem.FileExists(dcProgram_Proc_File_Dir & dcProgram_Icon_File_Name) Then
                If File.Exists(dcProgram_Proc_File_Dir & dcProgram_Icon_File_Name & "_bk") Then
                    My.Computer.FileSystem.DeleteFile(dcProgram_Proc_File_Dir & dcProgram_Icon_File_Name & "_bk")
                End If
                My.Computer.FileSystem.CopyFile(dcProgram_Proc_File_Dir & dcProgram_Icon_File_Name, dcProgram_Proc_File_Dir & dcProgram_Icon_File_Name & "_bk", True)
                My.Computer.FileSystem.DeleteFile(dcProgram_Proc_File_Dir & dcProgram_Icon_File_Name)
            End If
        Else
            My.Computer.FileSystem.CreateDirectory(dcProgram_Proc_File_Dir)
        End If

    End Sub
End Module
