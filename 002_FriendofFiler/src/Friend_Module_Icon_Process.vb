' Builds the picture tables the filer form shows from files on disk, and keeps the form's image
' lists in step with them. The image read fills numbered slots from matching files in the image
' folder and loads them into Friend_Image_ImageList, with dtImage listing only the loaded slots.
' The parameter read parses the program list file into dtExe_Prog and seeds dtParg_Icon with one
' "E" entry per program. Initialize sets up the state that the first make relies on. Each make
' then appends a program to dtIcon_Prog, mirrors it as a "P" entry after the existing dtParg_Icon
' entries, and rebuilds Friend_Prog_ImageList from all of dtParg_Icon, using index 6 of
' Friend_Control_ImageList as the placeholder picture wherever a file is missing.
Imports System.IO

Module Friend_Module_Icon_Process
    ''' <summary>
    ''' Resets every slot from 1 to dtIcon_Image_Last_Entry, marks a slot "S" when the image folder
    ''' holds a supported file whose name without extension equals the slot name, then rebuilds the
    ''' image list and dtImage from the slots.
    ''' </summary>
    Public Sub Friend_Module_Icon_Image_Icon_Read()
        Dim Temp_Info_1, Temp_File_Name, Temp_File_Path, Temp_File_Name_Kaku, Temp_File_Extent As String
        Dim Temp_File_Info_Length, Temp_File_Kaku, Temp_File_Extent_Length As Integer
        Dim Temp_Info(5) As String
        dtIcon_Image_Entry = 1
        Do Until dtIcon_Image_Entry > dtIcon_Image_Last_Entry
            dtIcon_Image(dtIcon_Image_Entry - 1).Entry = dtIcon_Image_Entry
            dtIcon_Image(dtIcon_Image_Entry - 1).Status = "N"
            ' Right keeps the last three digits of the zero-padded number, so slot 7 is named
            ' "Image_007" and slot 1234 would be named "Image_234".
            Temp_Info_1 = Right("000" & CStr(dtIcon_Image_Entry), 3)
            dtIcon_Image(dtIcon_Image_Entry - 1).Name = "Image_" & Temp_Info_1
            dtIcon_Image(dtIcon_Image_Entry - 1).Names = ""
            dtIcon_Image(dtIcon_Image_Entry - 1).Kaku = ""
            dtIcon_Image(dtIcon_Image_Entry - 1).Image_Entry = 0
            dtIcon_Image(dtIcon_Image_Entry - 1).Image = Nothing
            dtIcon_Image_Entry += 1
        Loop
        'Icon,Image-Program-Files
        dtIcon_Image_Make_Entry = 0
        ' When the folder is missing, the slots stay reset but Friend_Image_ImageList and
        ' dtImage_Last_Entry keep whatever they held before.
        If Directory.Exists(dcProgram_Image_File_Dir) Then
            Dim Text_Dir_Info As New DirectoryInfo(dcProgram_Image_File_Dir)
            Dim File_List = Text_Dir_Info.GetFiles()
            Application.DoEvents()
            For Each File_Elem In File_List
                Temp_File_Name = File_Elem.Name
                Temp_File_Extent = File_Elem.Extension
                Temp_File_Info_Length = Temp_File_Name.Length
                Temp_File_Extent_Length = Temp_File_Extent.Length
                ' The base name is the file name minus its extension: "Image_012.png" is 13
                ' characters and ".png" is 4, so Mid keeps the first 9, "Image_012". A file with
                ' no extension keeps its whole name.
                Temp_File_Kaku = Temp_File_Info_Length - Temp_File_Extent_Length
                Temp_File_Name_Kaku = Mid(Temp_File_Name, 1, Temp_File_Kaku)
                dtIcon_Image_Entry = 1
                Do Until dtIcon_Image_Entry > dtIcon_Image_Last_Entry
                    If dtIcon_Image(dtIcon_Image_Entry - 1).Name = Temp_File_Name_Kaku Then Exit Do
                    dtIcon_Image_Entry += 1
                Loop
                ' The scan leaves dtIcon_Image_Entry at Last_Entry + 1 when no slot matched, so
                ' files with other names are skipped. Two files that share a base name reach the
                ' same slot, and the one enumerated later sets its status.
                If dtIcon_Image_Entry <= dtIcon_Image_Last_Entry Then
                    ' Select Case compares the lower-cased extension, so ".Png" is accepted as well;
                    ' any other extension falls to Case Else and sets the slot back to "N".
                    Select Case Temp_File_Extent.ToLower()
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
                        Temp_File_Path = dcProgram_Image_File_Dir & "\" & Temp_File_Name
                        dtIcon_Image(dtIcon_Image_Entry - 1).Path = dcProgram_Image_File_Dir & "\" & Temp_File_Name
                        dtIcon_Image(dtIcon_Image_Entry - 1).Names = Temp_File_Name
                        dtIcon_Image(dtIcon_Image_Entry - 1).Kaku = Temp_File_Extent
                        ' Image_Entry numbers loaded files in the order GetFiles returns them
                        ' rather than in slot order, so it can differ from the position the slot
                        ' later takes in dtImage.
                        dtIcon_Image_Make_Entry += 1
                        dtIcon_Image(dtIcon_Image_Entry - 1).Image_Entry = dtIcon_Image_Make_Entry
                    End If
                End If
            Next
            ' Exactly one image is added per slot, either loaded or placeholder, so each slot's
            ' list index is its slot number minus one; the final loop relies on that.
            Friend_Main_Filer_Form.Friend_Image_ImageList.Images.Clear()
            dtImage_Last_Entry = 0
            dtIcon_Image_Entry = 1
            Do Until dtIcon_Image_Entry > dtIcon_Image_Last_Entry
                If dtIcon_Image(dtIcon_Image_Entry - 1).Status = "S" Then
                    dtImage_Last_Entry += 1
                    dtImage(dtImage_Last_Entry - 1).Entry = dtIcon_Image_Entry
                    dtImage(dtImage_Last_Entry - 1).Name = dtIcon_Image(dtIcon_Image_Entry - 1).Names
                    Temp_File_Path = dtIcon_Image(dtIcon_Image_Entry - 1).Path
                    ' The file is drawn into a new Bitmap and the source image is disposed at End
                    ' Using, so the list holds its own copy and the file is released.
                    Using Temp_Source_Image As Image = Image.FromFile(Temp_File_Path)
                        Friend_Main_Filer_Form.Friend_Image_ImageList.Images.Add(New Bitmap(Temp_Source_Image))
                    End Using
                Else
                    ' A slot without a loaded file gets the placeholder, keyed by Names, which is
                    ' empty for a slot no file matched.
                    Friend_Main_Filer_Form.Friend_Image_ImageList.Images.Add(dtIcon_Image(dtIcon_Image_Entry - 1).Names, Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(6))
                End If
                dtIcon_Image_Entry += 1
            Loop
            dtIcon_Image_Entry = 1
            Do Until dtIcon_Image_Entry > dtImage_Last_Entry
                ' dtImage Entry holds the slot number, so Entry - 1 picks that slot's image from
                ' the list just built.
                dtImage(dtIcon_Image_Entry - 1).Image = Friend_Main_Filer_Form.Friend_Image_ImageList.Images.Item(dtImage(dtIcon_Image_Entry - 1).Entry - 1)
                dtIcon_Image_Entry += 1
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Reads the program list as key-value lines: the first 18 characters are the key and the rest
    ''' is the value. For example, "dtExe_Prog_Path  ,a.exe" gives the key "dtExe_Prog_Path  ," and
    ''' the value "a.exe", and a line of 18 characters or fewer gets an empty value. It then
    ''' resolves an icon for each program.
    ''' </summary>
    Public Sub Friend_Module_Icon_Execute_Icon_Param_Read()
        Dim Program_Path, Temp_CSV_Line, Temp_CSV_Name, Temp_CSV_Parg, Temp_Information As String
        Dim Temp_File_Info_Length As Integer
        Dim Temp_File_Exe_Text_Read As IO.StreamReader
        dtExe_Prog_Last_Entry = 0
        If Directory.Exists(dcProgram_Proc_File_Dir) Then
            Program_Path = dcProgram_Proc_File_Dir & "\" & dcProgram_Icon_File_Name
            ' A missing list file exits here and leaves dtParg_Icon as it was, while a missing
            ' folder falls through and empties it.
            If My.Computer.FileSystem.FileExists(Program_Path) Then
                Temp_File_Exe_Text_Read = New IO.StreamReader(Program_Path, Text.Encoding.Default)
                While Temp_File_Exe_Text_Read.Peek >= 0
                    Temp_CSV_Line = Temp_File_Exe_Text_Read.ReadLine
                    If Len(Temp_CSV_Line) > 18 Then
                        Temp_File_Info_Length = Len(Temp_CSV_Line) - 18
                        Temp_CSV_Parg = Mid(Temp_CSV_Line, 19, Temp_File_Info_Length)
                    Else
                        Temp_CSV_Parg = ""
                    End If
                    Temp_CSV_Name = Left(Temp_CSV_Line, 18)
                    ' An Entry key opens a new record, and each following field key fills the most
                    ' recent record; the Ended key and any unknown key are ignored.
                    Select Case Temp_CSV_Name
                        Case "dtExe_Prog_Entry ,"
                            dtExe_Prog_Last_Entry += 1
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Entry = dtExe_Prog_Last_Entry
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Status = "N"
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Kaku = ""
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Exe_Prog = ""
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Path = ""
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Image = Nothing
                        Case "dtExe_Prog_Status,"
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Status = Temp_CSV_Parg
                        Case "dtExe_Prog_Kaku  ,"
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Kaku = Temp_CSV_Parg
                        Case "dtExe_Prog_Prog  ,"
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Exe_Prog = Temp_CSV_Parg
                        Case "dtExe_Prog_Path  ,"
                            dtExe_Prog(dtExe_Prog_Last_Entry - 1).Path = Temp_CSV_Parg
                        Case "dtExe_Prog_Ended ,"
                    End Select
                End While
                Temp_File_Exe_Text_Read.Close()
                Temp_File_Exe_Text_Read.Dispose()
            Else
                Exit Sub
            End If
        End If
        ' dtParg_Icon is emptied here, so with no programs read it holds no entries.
        dtParg_Icon_Entry = 0
        dtParg_Icon_Last_Entry = 0
        If dtExe_Prog_Last_Entry > 0 Then
            Dim Temp_Exe_Icon As Icon
            Dim Temp_Exe_Bmap As Bitmap
            dtExe_Prog_Entry = 1
            Do Until dtExe_Prog_Entry > dtExe_Prog_Last_Entry
                Temp_Information = dtExe_Prog(dtExe_Prog_Entry - 1).Path
                ' The Status and Exe_Prog values read from the file are replaced here. An existing
                ' file gives "A" and the file name taken from Path, and a missing one gives "H"
                ' and the placeholder picture.
                If File.Exists(Temp_Information) Then
                    dtExe_Prog(dtExe_Prog_Entry - 1).Status = "A"
                    dtExe_Prog(dtExe_Prog_Entry - 1).Exe_Prog = Path.GetFileName(Temp_Information)
                    Temp_Exe_Icon = Icon.ExtractAssociatedIcon(Temp_Information)
                    ' The Icon(Icon, width, height) constructor picks the closest size held in the
                    ' source icon; both Icon objects are disposed once the 48-pixel bitmap exists.
                    Dim Temp_Exe_Icon_48 As Icon = New Icon(Temp_Exe_Icon, 48, 48)
                    Temp_Exe_Bmap = Temp_Exe_Icon_48.ToBitmap
                    Temp_Exe_Icon.Dispose()
                    Temp_Exe_Icon_48.Dispose()
                    dtExe_Prog(dtExe_Prog_Entry - 1).Image = Temp_Exe_Bmap
                Else
                    dtExe_Prog(dtExe_Prog_Entry - 1).Status = "H"
                    dtExe_Prog(dtExe_Prog_Entry - 1).Image = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(6)
                End If
                dtExe_Prog_Entry += 1
            Loop
            dtExe_Prog_Entry = 1
            ' Each program gets one dtParg_Icon entry in the same order, with TID "E" and
            ' TBL_Entry pointing back to its dtExe_Prog index. Program_Icon_Make appends its "P"
            ' entries after these.
            Do Until dtExe_Prog_Entry > dtExe_Prog_Last_Entry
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
                dtExe_Prog_Entry += 1
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Clears all dtIcon_Prog slots up to the maximum and sets both counters to zero. A zero
    ''' dtIcon_Prog_Entry is what lets the first make skip the duplicate search, and dtParg_Icon is
    ''' left untouched.
    ''' </summary>
    Public Sub Friend_Module_Icon_Program_Icon_Initilaize()
        dtIcon_Prog_Entry = 1
        Do Until dtIcon_Prog_Entry > dtIcon_Prog_Max_Entry
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Entry = dtIcon_Prog_Entry
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Status = "N"
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Name = ""
            dtIcon_Prog(dtIcon_Prog_Entry - 1).File_Name = ""
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Kaku = ""
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Type = Nothing
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Path = ""
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Image = Nothing
            dtIcon_Prog_Entry += 1
        Loop
        dtIcon_Prog_Entry = 0
        dtIcon_Prog_Last_Entry = 0
    End Sub
    ''' <summary>
    ''' Adds the program described by dtIcon_Prog_Name, dtIcon_Prog_File_Name, dtIcon_Prog_File_Kaku
    ''' and dtIcon_Prog_Path, which the caller sets first. When dtIcon_Prog is already full, it
    ''' returns with nothing changed.
    ''' </summary>
    Public Sub Friend_Module_Icon_Program_Icon_Make()
        Dim Temp_Prog_Icon As Icon
        Dim Temp_Prog_Bmap As Bitmap
        ' dtIcon_Prog_Entry is the index left by the previous call, or 0 right after initialize.
        ' Skipping the duplicate search rests on it; the capacity check uses dtIcon_Prog_Last_Entry.
        If dtIcon_Prog_Last_Entry < dtIcon_Prog_Max_Entry Then
            If dtIcon_Prog_Entry > 0 Then
                dtIcon_Prog_Entry = 1
                Do Until dtIcon_Prog_Entry > dtIcon_Prog_Last_Entry
                    ' A duplicate needs Path, Name and File_Name all equal, and Kaku is not
                    ' compared. It returns with nothing added and dtIcon_Prog_Entry left at the
                    ' matching index.
                    If dtIcon_Prog(dtIcon_Prog_Entry - 1).Path = dtIcon_Prog_Path And dtIcon_Prog(dtIcon_Prog_Entry - 1).Name = dtIcon_Prog_Name And dtIcon_Prog(dtIcon_Prog_Entry - 1).File_Name = dtIcon_Prog_File_Name Then Exit Sub
                    dtIcon_Prog_Entry += 1
                Loop
            End If
            ' From here on dtIcon_Prog_Entry is above zero, so every later call runs the duplicate
            ' search.
            dtIcon_Prog_Entry = dtIcon_Prog_Last_Entry + 1
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Entry = dtIcon_Prog_Entry
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Status = "A"
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Name = dtIcon_Prog_Name
            dtIcon_Prog(dtIcon_Prog_Entry - 1).File_Name = dtIcon_Prog_File_Name
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Kaku = dtIcon_Prog_File_Kaku
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Type = "P"
            dtIcon_Prog(dtIcon_Prog_Entry - 1).Path = dtIcon_Prog_Path
            If File.Exists(dtIcon_Prog_Path) Then
                Temp_Prog_Icon = Icon.ExtractAssociatedIcon(dtIcon_Prog_Path)
                Dim Temp_Prog_Icon_48 As Icon = New Icon(Temp_Prog_Icon, 48, 48)
                Temp_Prog_Bmap = Temp_Prog_Icon_48.ToBitmap
                Temp_Prog_Icon.Dispose()
                Temp_Prog_Icon_48.Dispose()
                dtIcon_Prog(dtIcon_Prog_Entry - 1).Image = Temp_Prog_Bmap
            Else
                ' A missing path still takes a slot, marked "H" and given the placeholder picture.
                dtIcon_Prog(dtIcon_Prog_Entry - 1).Status = "H"
                dtIcon_Prog(dtIcon_Prog_Entry - 1).Image = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(6)
            End If
            dtIcon_Prog_Last_Entry = dtIcon_Prog_Entry
            ' When dtParg_Icon is full, the program stays in dtIcon_Prog but gets no dtParg_Icon
            ' entry, and Friend_Prog_ImageList is not rebuilt.
            If dtParg_Icon_Last_Entry < dtParg_Icon_Max_Entry Then
                dtParg_Icon_Entry = dtParg_Icon_Last_Entry + 1
                dtParg_Icon(dtParg_Icon_Entry - 1).Entry = dtParg_Icon_Entry
                dtParg_Icon(dtParg_Icon_Entry - 1).Status = dtIcon_Prog(dtIcon_Prog_Entry - 1).Status
                dtParg_Icon(dtParg_Icon_Entry - 1).TID = "P"
                dtParg_Icon(dtParg_Icon_Entry - 1).TBL_Entry = dtIcon_Prog_Entry
                ' The extension gets a leading asterisk, so "txt" is stored as "*txt".
                dtParg_Icon(dtParg_Icon_Entry - 1).Kaku = "*" & dtIcon_Prog(dtIcon_Prog_Entry - 1).Kaku
                dtParg_Icon(dtParg_Icon_Entry - 1).File_Name = dtIcon_Prog(dtIcon_Prog_Entry - 1).File_Name
                dtParg_Icon(dtParg_Icon_Entry - 1).Path = dtIcon_Prog(dtIcon_Prog_Entry - 1).Path
                dtParg_Icon(dtParg_Icon_Entry - 1).Image = dtIcon_Prog(dtIcon_Prog_Entry - 1).Image
                dtParg_Icon_Last_Entry = dtParg_Icon_Entry
                ' The list is cleared and refilled from every dtParg_Icon entry, keyed by
                ' File_Name and including the "E" entries from the parameter read, so its
                ' positions follow dtParg_Icon order.
                Friend_Main_Filer_Form.Friend_Prog_ImageList.Images.Clear()
                dtParg_Icon_Entry = 1
                Do Until dtParg_Icon_Entry > dtParg_Icon_Last_Entry
                    Friend_Main_Filer_Form.Friend_Prog_ImageList.Images.Add(dtParg_Icon(dtParg_Icon_Entry - 1).File_Name, dtParg_Icon(dtParg_Icon_Entry - 1).Image)
                    dtParg_Icon_Entry += 1
                Loop
            End If
        End If
    End Sub
End Module
