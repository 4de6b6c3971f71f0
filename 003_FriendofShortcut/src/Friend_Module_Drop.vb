''' <summary>
''' Fills the shared dtIndex_Param record for one path and then sizes the button that shows it.
''' Friend_Module_New_Index_Make turns global option selections into size type, height, line mode
''' and flags. It then classifies dtIndex_Param.Path as a directory, a file or neither, and fills
''' names, folder, dates, size and icon. Icon lookup passes data through shared dtParg_Icon_* and
''' dtABC_Icon_* globals, set before each search call and read after it.
''' Friend_Module_New_Index_Button_Make reads the File_Name and Dir set by the first method and
''' picks a width and text capacity from the dtFont table. Both methods write 0 back into
''' dtOption_Select_25 when it holds a value outside 0 to 2.
''' </summary>
Module Friend_Module_Drop
    ''' <summary>
    ''' Expects dtIndex_Param.Path to be set already; every other result is written into
    ''' dtIndex_Param. A directory gets ID "F", image "F"/1, an empty extension and an empty size. A
    ''' file gets its ID from its extension and a formatted size. A path that is neither only has
    ''' Status set to "H" and Line_Mode forced to "P", so its other fields keep whatever the record
    ''' held before. Dates are stored as text through CStr, which formats them in the current
    ''' culture.
    ''' </summary>
    Public Sub Friend_Module_New_Index_Make()
        ' Byte count from FileLen, kept as Long so files over 2 GB do not overflow before
        ' formatting.
        Dim dtParg_File_Size As Long
        ' Size text built from the byte count in 1024-based steps and stored in
        ' dtIndex_Param.Size.
        Dim dtParg_File_Len As String
        '
        Select Case dtOption_Select_04
            '
            Case 0
                '
                '        小
                '
                dtIndex_Param.Index_Type = "S"
                '
                Select Case dtOption_Select_25
                    ' dtOption_Select_25 chooses one of three heights for each size type. Setting
                    ' 0 reads options 81 to 84, setting 1 reads 85 to 88 and setting 2 reads 89 to
                    ' 92, with the size giving the position. For example, size "M" with setting 1
                    ' reads dtOption_Select_86.
                    Case 0
                        dtIndex_Param.Height = dtOption_Select_81
                    Case 1
                        dtIndex_Param.Height = dtOption_Select_85
                    Case 2
                        dtIndex_Param.Height = dtOption_Select_89
                    ' An out-of-range setting is corrected in the global itself, so later callers
                    ' see 0, and the height falls back to the setting-0 option.
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Param.Height = dtOption_Select_81
                End Select
                '
            Case 1
                '
                '        中
                '
                dtIndex_Param.Index_Type = "M"
                ' Same three-way choice as the small size, using options 82, 86 and 90.
                Select Case dtOption_Select_25
                    Case 0
                        dtIndex_Param.Height = dtOption_Select_82
                    Case 1
                        dtIndex_Param.Height = dtOption_Select_86
                    Case 2
                        dtIndex_Param.Height = dtOption_Select_90
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Param.Height = dtOption_Select_82
                End Select
                '
            Case 2
                '
                '        大
                '
                dtIndex_Param.Index_Type = "L"
                ' Large size uses options 83, 87 and 91.
                Select Case dtOption_Select_25
                    Case 0
                        dtIndex_Param.Height = dtOption_Select_83
                    Case 1
                        dtIndex_Param.Height = dtOption_Select_87
                    Case 2
                        dtIndex_Param.Height = dtOption_Select_91
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Param.Height = dtOption_Select_83
                End Select
                '
            Case 3
                '
                '        特大
                '
                dtIndex_Param.Index_Type = "X"
                ' Extra-large size uses options 84, 88 and 92.
                Select Case dtOption_Select_25
                    Case 0
                        dtIndex_Param.Height = dtOption_Select_84
                    Case 1
                        dtIndex_Param.Height = dtOption_Select_88
                    Case 2
                        dtIndex_Param.Height = dtOption_Select_92
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Param.Height = dtOption_Select_84
                End Select
                '
            Case Else
                '
                '        小
                '
                dtIndex_Param.Index_Type = "S"
                ' Any size code outside 0 to 3 is treated as small, but unlike dtOption_Select_25,
                ' dtOption_Select_04 itself is not reset.
                Select Case dtOption_Select_25
                    Case 0
                        dtIndex_Param.Height = dtOption_Select_81
                    Case 1
                        dtIndex_Param.Height = dtOption_Select_85
                    Case 2
                        dtIndex_Param.Height = dtOption_Select_89
                    Case Else
                        dtOption_Select_25 = 0
                        dtIndex_Param.Height = dtOption_Select_81
                End Select
                '
        End Select
        '
        Select Case dtOption_Select_12
            '
            Case 0
                '
                '        直線
                '
                dtIndex_Param.Line_Mode = "F"
        '
            Case 1
                '
                '        点線
                '
                dtIndex_Param.Line_Mode = "D"
                '
            Case 2
                '
                '        普通
                '
                dtIndex_Param.Line_Mode = "P"
                '
        End Select
        '
        '        コメント行
        '
        Select Case dtOption_Select_27
            ' There is no Case Else, so a value other than 0 or 1 leaves Comment_Line as it was
            ' from the previous record; the same holds for Line_Mode and Fuka_Line.
            Case 0
                dtIndex_Param.Comment_Line = "N"
            Case 1
                dtIndex_Param.Comment_Line = "Y"
        End Select
        '
        '        不可視仕様
        '
        Select Case dtOption_Select_28
            ' The mapping is inverted compared with the comment-line flag: option 0 stores "Y" and
            ' option 1 stores "N".
            Case 0
                dtIndex_Param.Fuka_Line = "Y"
            Case 1
                dtIndex_Param.Fuka_Line = "N"
        End Select
        '
        If System.IO.Directory.Exists(dtIndex_Param.Path) Then
            '
            '        ディレクトリ
            '                                                               ID
            '
            dtIndex_Param.ID = "F"
            '                                                               Status
            dtIndex_Param.Status = "A"
            '                                                               File_Name
            dtIndex_Param.File_Name = System.IO.Path.GetFileNameWithoutExtension(dtIndex_Param.Path)
            '                                                               Name
            dtIndex_Param.Name = System.IO.Path.GetFileNameWithoutExtension(dtIndex_Param.Path)
            '                                                               File_Kaku
            dtIndex_Param.File_Kaku = ""
            '                                                               Dir
            dtIndex_Param.Dir = System.IO.Path.GetDirectoryName(dtIndex_Param.Path)
            '
            If dtIndex_Param.Dir = "" Then
                '                                                               Dir
                dtIndex_Param.Dir = System.IO.Path.GetPathRoot(dtIndex_Param.Path)
            End If
            '
            '                                                               Access_Date
            dtIndex_Param.Access_Date = CStr(System.IO.File.GetLastAccessTime(dtIndex_Param.Path))
            '                                                               Write_Date
            dtIndex_Param.Write_Date = CStr(System.IO.File.GetLastWriteTime(dtIndex_Param.Path))
            '                                                               Size
            dtIndex_Param.Size = ""
            '                                                               Image_ID
            dtIndex_Param.Image_ID = "F"
            '                                                               Image_Number
            dtIndex_Param.Image_Number = 1
            '                                                               Color_Mode
            dtIndex_Param.Color_Mode = "N"
            '
        ElseIf System.IO.File.Exists(dtIndex_Param.Path) Then
            '
            '        ファイル
            '                                                               Status
            dtIndex_Param.Status = "A"
            '                                                               File_Name
            dtIndex_Param.File_Name = System.IO.Path.GetFileName(dtIndex_Param.Path)
            '                                                               Name
            dtIndex_Param.Name = System.IO.Path.GetFileNameWithoutExtension(dtIndex_Param.Path)
            '                                                               File_Kaku
            dtIndex_Param.File_Kaku = System.IO.Path.GetExtension(dtIndex_Param.Path)
            '                                                               ID
            Select Case dtIndex_Param.File_Kaku
                ' Executables and shortcuts share ID "L", and .url and HTML pages share "U".
                ' Everything else becomes "D", including a file with no extension, because
                ' GetExtension then returns an empty string. Only the spellings listed are
                ' matched.
                Case ".exe", ".EXE"
                    dtIndex_Param.ID = "L"
                Case ".lnk", ".LNK"
                    dtIndex_Param.ID = "L"
                Case ".url", ".URL", ".htm", ".HTM", ".html", ".HTML", ".shtml", ".SHTML"
                    dtIndex_Param.ID = "U"
                Case Else
                    dtIndex_Param.ID = "D"
            End Select
            '                                                               Dir
            dtIndex_Param.Dir = System.IO.Path.GetDirectoryName(dtIndex_Param.Path)
            '                                                               Dir
            If dtIndex_Param.Dir = "" Then dtIndex_Param.Dir = System.IO.Path.GetPathRoot(dtIndex_Param.Path)
            '                                                               Size
            dtParg_File_Size = FileLen(dtIndex_Param.Path)
            '
            If dtParg_File_Size < 1024 Then
                ' Below 1 KB the raw count is shown, e.g. 500 bytes gives "500 B".
                dtParg_File_Len = Format(dtParg_File_Size, "#0") & " B"
            ElseIf dtParg_File_Size < 1024 * 1024 Then
                ' Between 1 KB and 1 MB the value is divided by 1024 and shown with two decimals,
                ' e.g. 1536 bytes gives 1.5 and then "1.50 KB".
                dtParg_File_Len = Format(dtParg_File_Size / 1024, "#.#0") & " KB"
            Else
                ' From 1,048,576 bytes upward it is divided twice by 1024, e.g. 3,145,728 bytes
                ' gives "3.00 MB".
                dtParg_File_Len = Format((dtParg_File_Size / 1024) / 1024, "#.#0") & " MB"
            End If
            '
            dtIndex_Param.Size = dtParg_File_Len
            '                                                               Access_Date
            dtIndex_Param.Access_Date = CStr(System.IO.File.GetLastAccessTime(dtIndex_Param.Path))
            '                                                               Write_Date
            dtIndex_Param.Write_Date = CStr(System.IO.File.GetLastWriteTime(dtIndex_Param.Path))
            '
            dtParg_Icon_Name = dtIndex_Param.File_Name
            ' Name, extension and ID are the inputs Friend_Module_Prog_Icon_Search reads from
            ' globals, so they must be set before the call.
            dtParg_Icon_Kaku = dtIndex_Param.File_Kaku
            dtParg_Icon_ID = dtIndex_Param.ID
            '
            Call Friend_Module_Prog_Icon_Search()
            '
            If CStr(dtParg_Icon_Retuen) = "P" Then
                '
                '                                                           Image_ID
                dtIndex_Param.Image_ID = dtParg_Icon_Type
                '                                                           Image_Number
                dtIndex_Param.Image_Number = dtParg_Icon_Number
            Else
                '
                '                                                           Image_ID
                dtABC_Icon_Kaku = dtIndex_Param.File_Kaku
                ' Fallback when the program icon search did not return "P": the icon is looked up
                ' from the extension alone through dtABC_Icon_Kaku, and the type and number come
                ' back in dtABC_Icon_Type and dtABC_Icon_Number.
                Call Friend_Module_ABC_Icon_Search()
                dtIndex_Param.Image_ID = dtABC_Icon_Type
                '                                                           Image_Number
                dtIndex_Param.Image_Number = dtABC_Icon_Number
                '
            End If
            '                                                               Color_Mode
            dtIndex_Param.Color_Mode = "N"
            '
        Else
            '
            '                                                               Status
            dtIndex_Param.Status = "H"
            '                                                               Line_Mode
            dtIndex_Param.Line_Mode = "P"
        End If
    End Sub
    '
    Public Sub Friend_Module_New_Index_Button_Make()
        '
        '    かんたん
        '                                                               Width
        '
        Select Case dtOption_Select_09
            ' Easy mode sizes the button to its content: the longer of the two text lines selects
            ' the first dtFont row able to hold it.
            Case 0
                '
                '     dtFont_Dara_Max_Entryに依存している
                '
                dtButton_Text_File_Len = CType(Len(dtIndex_Param.File_Name), Short)
                ' Length is measured in Shift-JIS bytes, so a full-width character counts as 2 and
                ' an ASCII character as 1. For example, two kanji measure 4, the same as "abcd".
                ' The dtFont capacity columns are compared against this byte count.
                dtButton_Text_File_LenB = CType(System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtIndex_Param.File_Name), Short)
                dtButton_Text_Dir_Len = CType(Len(dtIndex_Param.Dir), Short)
                dtButton_Text_Dir_LenB = CType(System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtIndex_Param.Dir), Short)
                ' Whichever of file name and folder needs more bytes decides the width; on a tie
                ' the folder value is taken, which is the same number.
                If dtButton_Text_File_LenB > dtButton_Text_Dir_LenB Then
                    dtButton_Text_ORG_LenB = dtButton_Text_File_LenB
                Else
                    dtButton_Text_ORG_LenB = dtButton_Text_Dir_LenB
                End If
                '
                For dtFont_Dara_Entry = 1 To dtFont_Dara_Max_Entry
                    ' dtFont is zero-based while the loop counter starts at 1, hence Entry - 1.
                    ' The capacity column used follows the font setting. For example, a need of 30
                    ' against capacities 20, 28 and 36 stops at the third row, index 2.
                    Select Case dtOption_Select_25
                        Case 0
                            If dtFont(dtFont_Dara_Entry - 1).Font_090 >= dtButton_Text_ORG_LenB Then
                                Exit For
                            End If
                        Case 1
                            If dtFont(dtFont_Dara_Entry - 1).Font_095 >= dtButton_Text_ORG_LenB Then
                                Exit For
                            End If
                        Case 2
                            If dtFont(dtFont_Dara_Entry - 1).Font_100 >= dtButton_Text_ORG_LenB Then
                                Exit For
                            End If
                        Case Else
                            dtOption_Select_25 = 0
                            If dtFont(dtFont_Dara_Entry - 1).Font_090 >= dtButton_Text_ORG_LenB Then
                                Exit For
                            End If
                    End Select
                Next
                '
                If dtFont_Dara_Entry > dtFont_Dara_Max_Entry Then
                    ' A For loop that runs to the end leaves its counter at Max + 1, meaning no
                    ' row was large enough. The last row's width and capacity are then used, so
                    ' the text can exceed Text_Count.
                    dtIndex_Param.Button_Width = dtFont(dtFont_Dara_Max_Entry - 1).Width
                    Select Case dtOption_Select_25
                        Case 0
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                        Case 1
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_095
                        Case 2
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_100
                        Case Else
                            dtOption_Select_25 = 0
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                    End Select
                Else
                    ' Exit For leaves the counter on the matching row, so its zero-based index is
                    ' the counter minus 1.
                    dtIndex_Param.Button_Width = dtFont(dtFont_Dara_Entry - 1).Width
                    Select Case dtOption_Select_25
                        Case 0
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                        Case 1
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_095
                        Case 2
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_100
                        Case Else
                            dtOption_Select_25 = 0
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                    End Select
                End If
                ' The outer width adds a fixed 24 to the button width and is narrowed to Short.
                dtIndex_Param.Width = CType(dtIndex_Param.Button_Width + 24, Short)

            ' Normal mode takes the button width from the user setting dtOption_Select_08 and only
            ' looks up how many bytes of text fit it.
            Case 1
                '
                '        通常モード
                '                                                       Button_Width
                '
                dtIndex_Param.Button_Width = dtOption_Select_08
                dtIndex_Param.Width = CType(dtIndex_Param.Button_Width + 24, Short)
                '                                                       Font_Dara_Entry
                For dtFont_Dara_Entry = 1 To dtFont_Dara_Max_Entry
                    ' Searches for the row whose width is at or below the button width while the
                    ' following row, dtFont(counter), is wider. With widths 100, 150 and 200 and a
                    ' button of 170, it stops at counter 2, and row index 1 supplies the capacity.
                    If dtFont(dtFont_Dara_Entry - 1).Width <= dtIndex_Param.Button_Width And dtFont(dtFont_Dara_Entry).Width > dtIndex_Param.Button_Width Then
                        Exit For
                    End If
                Next
                '
                If dtFont_Dara_Entry > dtFont_Dara_Max_Entry Then
                    ' If no row brackets the width, the counter ends at Max + 1 and the last row's
                    ' capacity is used.
                    Select Case dtOption_Select_25
                        Case 0
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                        Case 1
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_095
                        Case 2
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_100
                        Case Else
                            dtOption_Select_25 = 0
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                    End Select
                Else
                    ' The capacity of the bracketing row is stored for the current font setting,
                    ' again resetting an out-of-range setting to 0.
                    Select Case dtOption_Select_25
                        Case 0
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                        Case 1
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_095
                        Case 2
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_100
                        Case Else
                            dtOption_Select_25 = 0
                            dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                    End Select
                End If
        End Select
    End Sub
End Module
