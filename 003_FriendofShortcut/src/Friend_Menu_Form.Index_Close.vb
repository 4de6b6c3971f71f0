' Sends a close request to each open index form on the page being processed. The page record gives
' the first index entry and how many entries the page uses. Each position on the page is tied to
' one of forty fixed index forms, numbered 001 to 040. For each position, the form is given its
' entry number. If that entry's mode is "O", the form's mode is set to the request character "C"
' and its Control method is called. All state is held in shared variables, so the page number must
' be set before the call, and callers read the count of forms sent the request afterwards.
Partial Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the positions of the page at dtMenu_Page_Proc_Entry in order and returns nothing. Its
    ''' results are the per-form entry and mode variables it writes and the count left in
    ''' dfMenu_Form_Index_Close_Check_Count. It takes no parameters, so dtPage and dtIndex must
    ''' already hold the page and entry records. dtMenu_Page_Proc_Entry must be a 1-based page
    ''' number within dtPage, or the array access throws.
    ''' </summary>
    Private Sub Friend_Index_Close_Sub()

        ' The request character is stored once and copied into each open form's mode variable
        ' below, so changing it here changes the request that every form receives.
        dtMenu_Form_Control_Reqest = "C"c

        ' Page numbers are 1-based while dtPage is 0-based, hence the minus one: page 1 reads
        ' dtPage(0). The same record supplies all three values read here.
        dtMenu_Index_Start_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Start_Entry
        dtMenu_Index_Ended_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Ended_Entry
        ' Use_Entry sets how many positions the loop visits. Positions 1 to 40 each have a form;
        ' positions past 40 match no case and are stepped over.
        dtMenu_Index_Make_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Use_Entry

        ' The entry pointer starts at the page's first entry and advances once per position, so
        ' position k always maps to entry Start_Entry + k - 1. For example, with Start_Entry 41
        ' and Use_Entry 3, positions 1, 2 and 3 check entries 41, 42 and 43, which are read from
        ' dtIndex(40), dtIndex(41) and dtIndex(42).
        dtMenu_Index_Check_Entry = dtMenu_Index_Start_Entry
        ' Reset on each call, so after return the count holds only the forms sent the request for
        ' this page. It is zero if none of the page's entries was open or if Use_Entry was zero or
        ' less.
        dfMenu_Form_Index_Close_Check_Count = 0

        ' The loop counter is a shared variable, not a local one. If Use_Entry is zero or negative
        ' the body never runs. When the loop finishes normally, the counter holds Use_Entry + 1.
        For dtMenu_Index_Loop_Entry = 1 To dtMenu_Index_Make_Entry

            ' The position number, not the entry number, picks which of the forty forms handles
            ' the entry, so the same form serves position k on every page.
            Select Case dtMenu_Index_Loop_Entry
                Case 1 '1
                    ' The entry number is handed to the form before its mode is checked, so the
                    ' form's entry variable is updated even when that entry is not open.
                    dtIndex_Form_001_Entry = dtMenu_Index_Check_Entry
                    ' Entry numbers are 1-based like page numbers, so dtIndex is read at entry
                    ' minus one. CStr turns the mode into a string so it can be compared with "O".
                    ' Only entries in that mode get the close request; all others are left
                    ' untouched and not counted.
                    If CStr(dtIndex(dtIndex_Form_001_Entry - 1).Mode) = "O" Then
                        ' The request is stored in the form's own mode variable before its Control
                        ' method runs, so the value is already in place when that method is
                        ' called.
                        dtIndex_Form_001_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_001_Form.Friend_Index_001_Control()
                        ' The count is raised only after the Control call returns. If that call
                        ' throws, this form is not counted and the remaining positions are not
                        ' visited. CShort converts the sum back and would raise an
                        ' OverflowException rather than wrap, but that cannot happen here, since
                        ' each case matches at most once per call and the count therefore stays at
                        ' forty or below.
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                ' Positions 2 to 9 repeat the steps of position 1, each with its own form and its
                ' own entry and mode variables; only the form number differs.
                Case 2 '2
                    dtIndex_Form_002_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_002_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_002_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_002_Form.Friend_Index_002_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 3 '3
                    dtIndex_Form_003_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_003_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_003_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_003_Form.Friend_Index_003_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 4 '4
                    dtIndex_Form_004_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_004_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_004_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_004_Form.Friend_Index_004_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 5 '5
                    dtIndex_Form_005_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_005_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_005_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_005_Form.Friend_Index_005_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 6 '6
                    dtIndex_Form_006_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_006_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_006_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_006_Form.Friend_Index_006_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 7 '7
                    dtIndex_Form_007_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_007_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_007_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_007_Form.Friend_Index_007_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 8 '8
                    dtIndex_Form_008_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_008_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_008_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_008_Form.Friend_Index_008_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 9 '9
                    dtIndex_Form_009_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_009_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_009_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_009_Form.Friend_Index_009_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                ' From position 10 on, the cases carry no trailing comment but follow the same
                ' steps. A change to those steps has to be made in every case, since no shared
                ' helper is used.
                Case 10
                    dtIndex_Form_010_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_010_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_010_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_010_Form.Friend_Index_010_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 11
                    dtIndex_Form_011_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_011_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_011_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_011_Form.Friend_Index_011_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 12
                    dtIndex_Form_012_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_012_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_012_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_012_Form.Friend_Index_012_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 13
                    dtIndex_Form_013_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_013_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_013_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_013_Form.Friend_Index_013_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 14
                    dtIndex_Form_014_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_014_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_014_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_014_Form.Friend_Index_014_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 15
                    dtIndex_Form_015_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_015_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_015_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_015_Form.Friend_Index_015_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 16
                    dtIndex_Form_016_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_016_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_016_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_016_Form.Friend_Index_016_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 17
                    dtIndex_Form_017_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_017_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_017_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_017_Form.Friend_Index_017_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 18
                    dtIndex_Form_018_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_018_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_018_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_018_Form.Friend_Index_018_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 19
                    dtIndex_Form_019_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_019_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_019_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_019_Form.Friend_Index_019_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 20
                    dtIndex_Form_020_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_020_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_020_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_020_Form.Friend_Index_020_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If

                ' Positions 21 to 30 behave exactly as the earlier ones. For example, position 21
                ' on a page starting at entry 61 checks entry 81, read from dtIndex(80).
                Case 21
                    dtIndex_Form_021_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_021_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_021_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_021_Form.Friend_Index_021_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 22
                    dtIndex_Form_022_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_022_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_022_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_022_Form.Friend_Index_022_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 23
                    dtIndex_Form_023_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_023_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_023_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_023_Form.Friend_Index_023_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 24
                    dtIndex_Form_024_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_024_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_024_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_024_Form.Friend_Index_024_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 25
                    dtIndex_Form_025_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_025_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_025_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_025_Form.Friend_Index_025_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 26
                    dtIndex_Form_026_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_026_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_026_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_026_Form.Friend_Index_026_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 27
                    dtIndex_Form_027_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_027_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_027_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_027_Form.Friend_Index_027_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 28
                    dtIndex_Form_028_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_028_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_028_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_028_Form.Friend_Index_028_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 29
                    dtIndex_Form_029_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_029_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_029_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_029_Form.Friend_Index_029_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 30
                    dtIndex_Form_030_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_030_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_030_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_030_Form.Friend_Index_030_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If

                ' Position 31 on a page starting at entry 1 checks entry 31, read from
                ' dtIndex(30). The form handling it is form 031 whatever the page.
                Case 31
                    dtIndex_Form_031_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_031_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_031_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_031_Form.Friend_Index_031_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 32
                    dtIndex_Form_032_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_032_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_032_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_032_Form.Friend_Index_032_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 33
                    dtIndex_Form_033_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_033_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_033_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_033_Form.Friend_Index_033_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 34
                    dtIndex_Form_034_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_034_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_034_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_034_Form.Friend_Index_034_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 35
                    dtIndex_Form_035_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_035_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_035_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_035_Form.Friend_Index_035_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 36
                    dtIndex_Form_036_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_036_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_036_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_036_Form.Friend_Index_036_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 37
                    dtIndex_Form_037_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_037_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_037_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_037_Form.Friend_Index_037_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 38
                    dtIndex_Form_038_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_038_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_038_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_038_Form.Friend_Index_038_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                Case 39
                    dtIndex_Form_039_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_039_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_039_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_039_Form.Friend_Index_039_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If
                ' Position 40 is the last one with a form. Adding more positions needs a new case
                ' here together with matching form, entry and mode variables; otherwise those
                ' positions are skipped while the entry pointer still advances.
                Case 40
                    dtIndex_Form_040_Entry = dtMenu_Index_Check_Entry
                    If CStr(dtIndex(dtIndex_Form_040_Entry - 1).Mode) = "O" Then
                        dtIndex_Form_040_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_040_Form.Friend_Index_040_Control()
                        dfMenu_Form_Index_Close_Check_Count = CShort(dfMenu_Form_Index_Close_Check_Count + 1)
                    End If

            End Select

            ' Advanced after the Select for every position, whether the entry was open or not and
            ' whether a case matched or not, which keeps entry and position in step. Moving this
            ' inside an If would shift every later position onto the wrong entry. CShort raises an
            ' OverflowException if the entry number would pass the Short range.
            dtMenu_Index_Check_Entry = CShort(dtMenu_Index_Check_Entry + 1)

        Next dtMenu_Index_Loop_Entry


    End Sub


End Class
