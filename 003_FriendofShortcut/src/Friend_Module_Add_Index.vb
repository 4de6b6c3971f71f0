' Picks up a request file at dtWatcher_Proc_Path, reads its tagged path lines into dtDrop_Path,
' and builds a new index entry and button for each path. Friend_Module_Add_Index_Check drives the
' flow: it calls the reader, then acts on the shared count dtAdd_File_Read_Entry. The outcome is
' reported through dcProgram_Add_File_Mode as "Nothing", "Over" or "Make", and the file is deleted
' only on the "Make" path.
Option Explicit On
Option Infer Off

Module Friend_Module_Add_Index

    'INDEX のADD 又はOverモード確認
    Public Sub Friend_Module_Add_Index_Check()

        If System.IO.File.Exists(dtWatcher_Proc_Path) = True Then
            dcProgram_Add_File_Mode = "Add"
        Else
            dcProgram_Add_File_Mode = "Nothing"
        End If

        ' Reset here as well, so the count is 0 when no file exists.
        dtAdd_File_Read_Entry = 0

        If dcProgram_Add_File_Mode <> "Nothing" Then

            Call Friend_Module_Add_Index_File_Read()

            ' The reader may already have set the mode to "Over" if the file had too many lines,
            ' which skips everything below.
            If dcProgram_Add_File_Mode = "Add" Then

                'JPG INDEX のMax Check
                If CType(dtIndex_Mast_Last_Entry + dtAdd_File_Read_Entry, Short) > dtIndex_Mast_Max_Entry Then
                    dcProgram_Add_File_Mode = "Over"
                    Exit Sub
                End If

                If dtAdd_File_Read_Entry > 0 Then
                    dtDrop_Index_Use_Entry = dtAdd_File_Read_Entry
                    Call Friend_Module_Master_Index_Height_Size_Make()

                    For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                        dtIndex_Drop(dtDrop_Index_Entry - 1).Entry = dtDrop_Index_Entry
                        dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                        ' Each entry passes through the shared dtIndex_Param slot, so whatever the
                        ' two make routines leave there is copied back into the drop slot.
                        dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                        Call Friend_Module_New_Index_Make()
                        Call Friend_Module_New_Index_Button_Make()
                        dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
                        dtIndex_Drop(dtDrop_Index_Entry - 1).Mode = "T"c
                    Next dtDrop_Index_Entry

                    dtDrop_Form_Meke_Entry = dtDrop_Index_Use_Entry
                    ' The request file is removed only after every entry has been built.
                    My.Computer.FileSystem.DeleteFile(dtWatcher_Proc_Path)
                    dcProgram_Add_File_Mode = "Make"

                Else
                    ' A file with no recognised tag lines ends as "Nothing" and is not deleted.
                    dcProgram_Add_File_Mode = "Nothing"
                End If

            End If

        End If

    End Sub

    'INDEX のADD 又はOverモード確認
    Public Sub Friend_Module_Add_Index_File_Read()

        Dim Read_Delimiter As Char() = ","

        Dim Line_Write As String
        Dim Line_Param_Read As String
        Dim Line_Path_Read As String
        Dim Line_Length As Integer

        dtAdd_File_Write_Entry = 0
        dtAdd_File_Read_Entry = 0

        Using Add_File_Reader As New System.IO.StreamReader(dtWatcher_Proc_Path, System.Text.Encoding.Default)

            Do While Add_File_Reader.Peek <> -1

                Line_Write = Add_File_Reader.ReadLine
                ' The first 14 characters are the tag and the rest is the path, e.g.
                ' "dsIndex_Add_P,C:\x" gives path "C:\x"; a bare tag gives an empty path.
                If Len(Line_Write) > 14 Then
                    Line_Length = Len(Line_Write) - 14
                    Line_Path_Read = Mid(Line_Write, 15, Line_Length)
                Else
                    Line_Path_Read = ""
                End If
                Line_Param_Read = Left(Line_Write, 14)

                ' Lines past the limit are not stored but are counted in dtAdd_File_Write_Entry;
                ' lines with other tags are ignored and not counted.
                If dtAdd_File_Read_Entry <= dtAdd_File_Read_Max_Entry Then
                    If Line_Param_Read = "dsIndex_Add_F," Then
                        ' The count is incremented first, so entry n lands in dtDrop_Path(n - 1).
                        dtAdd_File_Read_Entry = CType(dtAdd_File_Read_Entry + 1, Short) 'Save Paht
                        dtDrop_Path(dtAdd_File_Read_Entry - 1).Status = "A"c
                        dtDrop_Path(dtAdd_File_Read_Entry - 1).Mode = "F"c
                        dtDrop_Path(dtAdd_File_Read_Entry - 1).Path = Line_Path_Read
                    ElseIf Line_Param_Read = "dsIndex_Add_P," Then
                        dtAdd_File_Read_Entry = CType(dtAdd_File_Read_Entry + 1, Short) 'Save Paht
                        dtDrop_Path(dtAdd_File_Read_Entry - 1).Status = "A"c
                        dtDrop_Path(dtAdd_File_Read_Entry - 1).Mode = "P"c
                        dtDrop_Path(dtAdd_File_Read_Entry - 1).Path = Line_Path_Read
                    End If
                Else
                    dtAdd_File_Write_Entry = CType(dtAdd_File_Write_Entry + 1, Short)
                End If

            Loop

            ' A single overflow line is enough to mark the whole request "Over".
            If dtAdd_File_Write_Entry > 0 Then
                dcProgram_Add_File_Mode = "Over"
            End If

        End Using

    End Sub

End Module
