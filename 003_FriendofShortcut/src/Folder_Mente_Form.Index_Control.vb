' Steps through a run of numbered index forms and hands a control request to the form whose
' position matches a target entry number. A running counter starts at a start value and is
' advanced on each pass that does not match. On the pass where the counter equals the processing
' entry, the pass number picks a form, and that form gets the counter and the request code in its
' Entry and Mode fields before its control routine is called. All inputs, and the loop counter
' itself, are shared fields outside this class body. The caller must therefore set the start,
' count, target and request values before the call, and each called routine runs while those
' fields still hold the values of the current pass.
Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

#Region "Private Procedure"
    ''' <summary>
    ''' Makes dtMente_Index_Make_Entry passes and returns nothing; its only effects are changes to
    ''' the shared counter fields and the calls into the index forms. A count below 1 means the loop
    ''' body never runs, so nothing is called and the counter keeps its start value.
    ''' </summary>
    Private Sub Friend_Mente_Index_Form_Control()

        ' Holds the pass count as a Short; the For statement reads its upper bound once when the
        ' loop starts.
        Dim index_mode As Short


        ' The counter is reset from the start value on every call, so a value left by an earlier
        ' run does not carry over. It tracks which entry number the current pass stands for.
        dtMente_Form_Index_Entey = dtMente_Index_Start_Entry

        index_mode = dtMente_Index_Make_Entry

        ' The loop variable is a shared field rather than a local, so any routine called inside
        ' the loop sees the current pass number in it, and after the loop it holds the count plus
        ' one.
        For dtMente_Index_Loop_Entry = 1 To index_mode

            ' Example: start 1, target 3, count 5. Pass 1 compares 1, no match, and the counter
            ' becomes 2. Pass 2 compares 2, and the counter becomes 3. Pass 3 matches and goes to
            ' Case 3. On a match the counter is not advanced, so later passes compare that same
            ' value again. If the target is below the start, or beyond the last value the counter
            ' can reach within the count, no form is called.
            If dtMente_Form_Index_Entey = dtMente_Index_Proc_Entry Then
                ' The pass number, not the counter value, selects the form: Case n goes to index
                ' form n. The first match therefore lands on form n only when target minus start
                ' equals n minus 1.
                Select Case dtMente_Index_Loop_Entry
                    Case 1
                        ' Each case writes the entry number, which equals the target at this
                        ' point, and the request code into the form's own Entry and Mode fields
                        ' before calling its control routine, so both already hold these values
                        ' while the routine runs. All forty cases follow this same pattern with
                        ' their own numbered fields and form.
                        dtIndex_Form_001_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_001_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_001_Form.Friend_Index_001_Control()

                    Case 2
                        dtIndex_Form_002_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_002_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_002_Form.Friend_Index_002_Control()

                    Case 3
                        dtIndex_Form_003_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_003_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_003_Form.Friend_Index_003_Control()

                    Case 4
                        dtIndex_Form_004_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_004_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_004_Form.Friend_Index_004_Control()

                    Case 5
                        dtIndex_Form_005_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_005_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_005_Form.Friend_Index_005_Control()

                    Case 6
                        dtIndex_Form_006_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_006_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_006_Form.Friend_Index_006_Control()

                    Case 7
                        dtIndex_Form_007_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_007_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_007_Form.Friend_Index_007_Control()

                    Case 8
                        dtIndex_Form_008_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_008_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_008_Form.Friend_Index_008_Control()

                    Case 9
                        dtIndex_Form_009_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_009_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_009_Form.Friend_Index_009_Control()

                    Case 10
                        dtIndex_Form_010_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_010_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_010_Form.Friend_Index_010_Control()

                    Case 11
                        dtIndex_Form_011_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_011_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_011_Form.Friend_Index_011_Control()

                    Case 12
                        dtIndex_Form_012_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_012_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_012_Form.Friend_Index_012_Control()

                    Case 13
                        dtIndex_Form_013_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_013_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_013_Form.Friend_Index_013_Control()

                    Case 14
                        dtIndex_Form_014_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_014_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_014_Form.Friend_Index_014_Control()

                    Case 15
                        dtIndex_Form_015_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_015_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_015_Form.Friend_Index_015_Control()

                    Case 16
                        dtIndex_Form_016_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_016_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_016_Form.Friend_Index_016_Control()

                    Case 17
                        dtIndex_Form_017_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_017_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_017_Form.Friend_Index_017_Control()

                    Case 18
                        dtIndex_Form_018_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_018_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_018_Form.Friend_Index_018_Control()

                    Case 19
                        dtIndex_Form_019_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_019_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_019_Form.Friend_Index_019_Control()

                    Case 20
                        dtIndex_Form_020_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_020_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_020_Form.Friend_Index_020_Control()

                    Case 21
                        dtIndex_Form_021_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_021_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_021_Form.Friend_Index_021_Control()

                    Case 22
                        dtIndex_Form_022_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_022_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_022_Form.Friend_Index_022_Control()

                    Case 23
                        dtIndex_Form_023_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_023_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_023_Form.Friend_Index_023_Control()

                    Case 24
                        dtIndex_Form_024_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_024_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_024_Form.Friend_Index_024_Control()

                    Case 25
                        dtIndex_Form_025_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_025_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_025_Form.Friend_Index_025_Control()

                    Case 26
                        dtIndex_Form_026_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_026_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_026_Form.Friend_Index_026_Control()

                    Case 27
                        dtIndex_Form_027_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_027_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_027_Form.Friend_Index_027_Control()

                    Case 28
                        dtIndex_Form_028_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_028_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_028_Form.Friend_Index_028_Control()

                    Case 29
                        dtIndex_Form_029_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_029_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_029_Form.Friend_Index_029_Control()

                    Case 30
                        dtIndex_Form_030_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_030_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_030_Form.Friend_Index_030_Control()

                    Case 31
                        dtIndex_Form_031_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_031_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_031_Form.Friend_Index_031_Control()

                    Case 32
                        dtIndex_Form_032_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_032_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_032_Form.Friend_Index_032_Control()

                    Case 33
                        dtIndex_Form_033_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_033_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_033_Form.Friend_Index_033_Control()

                    Case 34
                        dtIndex_Form_034_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_034_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_034_Form.Friend_Index_034_Control()

                    Case 35
                        dtIndex_Form_035_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_035_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_035_Form.Friend_Index_035_Control()

                    Case 36
                        dtIndex_Form_036_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_036_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_036_Form.Friend_Index_036_Control()

                    Case 37
                        dtIndex_Form_037_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_037_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_037_Form.Friend_Index_037_Control()

                    Case 38
                        dtIndex_Form_038_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_038_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_038_Form.Friend_Index_038_Control()

                    Case 39
                        dtIndex_Form_039_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_039_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_039_Form.Friend_Index_039_Control()

                    ' Case 40 is the last form handled. With a count above 40, the extra passes
                    ' can still match but reach no case, so nothing is called for them.
                    Case 40
                        dtIndex_Form_040_Entry = dtMente_Form_Index_Entey
                        dtIndex_Form_040_Mode = dtMente_Form_Control_Reqest
                        Friend_Index_040_Form.Friend_Index_040_Control()

                End Select
            Else
                ' Advancing only on a miss keeps the counter equal to the start plus the number of
                ' non-matching passes so far, which ties each entry number to one pass.
                dtMente_Form_Index_Entey += 1
            End If
        Next dtMente_Index_Loop_Entry
    End Sub
#End Region

End Class
