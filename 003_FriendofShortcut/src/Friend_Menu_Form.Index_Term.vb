' Tears down the index forms shown for the menu's current page by sending each of them a
' termination request. When the index forms have been made, the close timer is halted. The page
' record picked by the current page number then supplies the first index entry and the number of
' entries in use, and a loop walks those entries in step with numbered slots 1 to 40. Each slot is
' tied to one index form: unless the matching index entry already has mode "T", the form's shared
' mode variable is set to the request character and the form's control method is called. Once the
' loop ends, the menu records its index mode as "Term".
Partial Public Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works only through shared state. It reads the made flag, the current page number and the
    ''' page and index arrays, and it writes the request character, the per-form mode variables, the
    ''' loop counters and the index mode. It takes no arguments and returns nothing, so callers see
    ''' its effect only through those variables and the calls made on the index forms.
    ''' </summary>
    Private Sub Friend_Menu_Index_Form_Term()

        ' Guard: when the index forms have not been made, nothing is stopped, no form is called
        ' and the index mode is left as it was. The made flag is not cleared here, so a second
        ' call with the flag still "Make" repeats the whole pass.
        If dtMenu_Form_Index_Make = "Make" Then

            ' The timer is halted before any form is told to terminate, so it raises no further
            ' Tick events once this pass has started. Stop and Enabled = False both leave it
            ' disabled.
            Friend_Index_Close_Timer.Stop()
            Friend_Index_Close_Timer.Enabled = False


            ' One request character is shared by every form call below, and each form receives it
            ' through its own mode variable rather than as an argument.
            dtMenu_Form_Control_Reqest = "T"c


            ' Page numbers are 1-based while the page array is 0-based, hence the minus one. A
            ' current page number of 0, or one beyond the array's bounds, throws here; for page 2
            ' the record read is dtPage(1).
            dtMenu_Index_Start_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Start_Entry
            dtMenu_Index_Ended_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Ended_Entry
            dtMenu_Index_Make_Entry = dtPage(dtMenu_Page_Proc_Entry - 1).Use_Entry

            ' The index cursor starts at the page's first entry and, like page numbers, is 1-based
            ' against the 0-based dtIndex array, which is why every check below subtracts one.
            dtMenu_Index_Select_Entry = dtMenu_Index_Start_Entry
            ' The loop counter is the slot number on the page, not an index into dtIndex. When
            ' Use_Entry is 0 or less the body never runs and the method goes straight to setting
            ' the index mode; values above 40 keep looping but match no Case, so they only advance
            ' the cursor.
            For dtMenu_Index_Loop_Entry = 1 To dtMenu_Index_Make_Entry

                ' Slot n always goes to form number n, whatever the entry number is. With
                ' Start_Entry 41, slot 1 checks dtIndex(40) and drives form 001, slot 2 checks
                ' dtIndex(41) and drives form 002, and so on.
                Select Case dtMenu_Index_Loop_Entry

                    Case 1

                        ' An entry whose mode is already "T" is skipped, so its form is neither
                        ' given the request nor called; every other mode value leads to the call.
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            ' The mode variable is written before the control method is called, so
                            ' the request is already in place when that method runs.
                            dtIndex_Form_001_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_001_Form.Friend_Index_001_Control()
                        End If

                    Case 2

                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_002_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_002_Form.Friend_Index_002_Control()
                        End If

                    Case 3

                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_003_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_003_Form.Friend_Index_003_Control()
                        End If

                    Case 4

                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_004_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_004_Form.Friend_Index_004_Control()
                        End If

                    Case 5

                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_005_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_005_Form.Friend_Index_005_Control()
                        End If

                    Case 6

                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_006_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_006_Form.Friend_Index_006_Control()
                        End If

                    Case 7
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_007_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_007_Form.Friend_Index_007_Control()
                        End If

                    Case 8
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_008_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_008_Form.Friend_Index_008_Control()
                        End If

                    Case 9
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_009_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_009_Form.Friend_Index_009_Control()
                        End If

                    Case 10
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_010_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_010_Form.Friend_Index_010_Control()
                        End If


                    Case 11
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_011_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_011_Form.Friend_Index_011_Control()
                        End If

                    Case 12
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_012_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_012_Form.Friend_Index_012_Control()
                        End If

                    Case 13
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_013_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_013_Form.Friend_Index_013_Control()
                        End If

                    Case 14
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_014_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_014_Form.Friend_Index_014_Control()
                        End If

                    Case 15
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_015_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_015_Form.Friend_Index_015_Control()
                        End If

                    Case 16
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_016_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_016_Form.Friend_Index_016_Control()
                        End If

                    Case 17
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_017_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_017_Form.Friend_Index_017_Control()
                        End If

                    Case 18
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_018_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_018_Form.Friend_Index_018_Control()
                        End If

                    Case 19
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_019_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_019_Form.Friend_Index_019_Control()
                        End If

                    Case 20
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_020_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_020_Form.Friend_Index_020_Control()
                        End If

                    Case 21
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_021_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_021_Form.Friend_Index_021_Control()
                        End If

                    Case 22
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_022_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_022_Form.Friend_Index_022_Control()
                        End If

                    Case 23
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_023_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_023_Form.Friend_Index_023_Control()
                        End If

                    Case 24
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_024_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_024_Form.Friend_Index_024_Control()
                        End If

                    Case 25
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_025_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_025_Form.Friend_Index_025_Control()
                        End If

                    Case 26
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_026_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_026_Form.Friend_Index_026_Control()
                        End If

                    Case 27
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_027_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_027_Form.Friend_Index_027_Control()
                        End If

                    Case 28
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_028_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_028_Form.Friend_Index_028_Control()
                        End If

                    Case 29
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_029_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_029_Form.Friend_Index_029_Control()
                        End If

                    Case 30
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_030_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_030_Form.Friend_Index_030_Control()
                        End If

                    Case 31
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_031_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_031_Form.Friend_Index_031_Control()
                        End If

                    Case 32
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_032_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_032_Form.Friend_Index_032_Control()
                        End If

                    Case 33
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_033_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_033_Form.Friend_Index_033_Control()
                        End If

                    Case 34
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_034_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_034_Form.Friend_Index_034_Control()
                        End If

                    Case 35
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_035_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_035_Form.Friend_Index_035_Control()
                        End If

                    Case 36
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_036_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_036_Form.Friend_Index_036_Control()
                        End If

                    Case 37
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_037_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_037_Form.Friend_Index_037_Control()
                        End If

                    Case 38
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_038_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_038_Form.Friend_Index_038_Control()
                        End If

                    Case 39
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_039_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_039_Form.Friend_Index_039_Control()
                        End If

                    ' Slot 40 is the last slot that maps to a form; a page using more entries than
                    ' this has its extra entries passed over without any form being called.
                    Case 40
                        If dtIndex(dtMenu_Index_Select_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_040_Mode = dtMenu_Form_Control_Reqest
                            Friend_Index_040_Form.Friend_Index_040_Control()
                        End If

                End Select

                ' The cursor advances on every pass, including skipped entries and slots with no
                ' matching Case, so it stays aligned with the slot number. With Start_Entry 41 and
                ' Use_Entry 3, if dtIndex(41) has mode "T", form 002 is skipped, yet slot 3 still
                ' checks dtIndex(42). After the loop the cursor equals Start_Entry plus Use_Entry.
                dtMenu_Index_Select_Entry += 1

            Next

            ' Recorded only after every slot has been processed and only inside the guard, so the
            ' "Term" mode means a full termination pass completed. If a form's control call
            ' throws, this line is not reached.
            dtMenu_Form_Index_Mode = "Term"
        End If
    End Sub

End Class
