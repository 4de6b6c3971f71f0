' Terminates the folder control, then puts each numbered index form for the current folder range
' into mode "T", one form per position in that range. A single method of this partial form class
' does the work. It calls the folder form's terminate routine first. Then, only when
' dtFolder_Index_Ended_Entry is positive, it rewrites the data button caption and walks the range.
' Shared state is the dtIndex array, whose Mode field records which positions are already "T" so a
' later call skips them, and fifty per-form mode variables that are set before each form's control
' routine runs.
Partial Public Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

#Region "Friend Folder Index Form Terminate routine"
    ''' <summary>
    ''' Takes no arguments and returns nothing; everything it reads and writes is a class-level
    ''' field or another form. It expects the caller to have set dtFolder_Start_Folder_Entry,
    ''' dtFolder_Ended_Folder_Entry and dtFolder_Form_Title beforehand. dtIndex is indexed from
    ''' element 0 up to one less than the number of positions visited, capped at element 49, so it
    ''' needs at least that many elements.
    ''' </summary>
    Private Sub Friend_Main_Folder_Index_Form_Term()
        '-------------------------------------------------------------------------
        Friend_Folder_Form.Friend_Folder_Control_Term()

        ' The guard tests dtFolder_Index_Ended_Entry, while the caption and loop bounds come from
        ' dtFolder_Start_Folder_Entry and dtFolder_Ended_Folder_Entry, which are different fields.
        ' A zero or negative value skips everything down to End If.
        If dtFolder_Index_Ended_Entry > 0 Then
            ' The & operator turns the numeric entries into text. For example, start 51 and end 55
            ' give "< 51 - 55 >  ", and the two trailing spaces separate the range from the title
            ' appended next. The header is also kept in the shared field, so it reflects the last
            ' range handled here.
            dtFolder_Form_Hdr = "< " & dtFolder_Start_Folder_Entry & " - " & dtFolder_Ended_Folder_Entry & " >  "
            ' Replaces the whole caption on each call rather than appending to it, so calling
            ' again with a new range never leaves an old range in the text.
            Friend_Filer_Data_Button.Text = dtFolder_Form_Hdr & dtFolder_Form_Title
            ' Position counter, independent of the folder entry numbers. It always starts at 1
            ' here, whatever the start entry is. It chooses both the Case below and the dtIndex
            ' element, which is the position minus one because the array is zero-based.
            dtFolder_Index_Entry = 1
            ' The loop variable only counts passes and is never read inside the body. With start
            ' 51 and end 55 there are five passes: positions 1 to 5, forms 001 to 005, elements
            ' dtIndex(0) to dtIndex(4). If start is greater than end, the body never runs, but the
            ' caption above has already been changed.
            For dtFolder_Proc_Entry = dtFolder_Start_Folder_Entry To dtFolder_Ended_Folder_Entry
                ' Position k is fixed to form k, with the matching three-digit mode variable.
                ' Positions above 50 match no Case, so those entries only advance the counter.
                ' Supporting another form means adding a Case with its own mode variable and
                ' control call in the same order.
                Select Case dtFolder_Index_Entry
                    ' Every Case from here to 50 repeats three steps: test the slot, set that
                    ' form's mode variable, call its control routine, then mark the slot.
                    Case Is = 1
                        ' A slot already marked "T" is skipped entirely. Calling this method twice
                        ' for the same range therefore runs each form's control routine once, not
                        ' twice.
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            ' Assigned before the call, so any read of dtIndex_Form_001_Mode
                            ' during Friend_Index_001_Control already sees "T".
                            dtIndex_Form_001_Mode = "T"
                            ' If this routine throws, the mark on the next line is never written.
                            ' The slot then stays unmarked and is tried again on a later call,
                            ' while the form's mode variable already holds "T".
                            Friend_Index_001_Form.Friend_Index_001_Control()
                            ' Written only after the control routine returns. This is the value
                            ' the test above checks on the next call, which keeps each slot from
                            ' being handled twice.
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    ' Position 2 reads and marks dtIndex(1). With a range starting at 200, this is
                    ' the pass for entry 201, because the Case depends on position, not on the
                    ' entry number.
                    Case Is = 2
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_002_Mode = "T"
                            Friend_Index_002_Form.Friend_Index_002_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 3
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_003_Mode = "T"
                            Friend_Index_003_Form.Friend_Index_003_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 4
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_004_Mode = "T"
                            Friend_Index_004_Form.Friend_Index_004_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 5
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_005_Mode = "T"
                            Friend_Index_005_Form.Friend_Index_005_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 6
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_006_Mode = "T"
                            Friend_Index_006_Form.Friend_Index_006_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 7
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_007_Mode = "T"
                            Friend_Index_007_Form.Friend_Index_007_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 8
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_008_Mode = "T"
                            Friend_Index_008_Form.Friend_Index_008_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 9
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_009_Mode = "T"
                            Friend_Index_009_Form.Friend_Index_009_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 10
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_010_Mode = "T"
                            Friend_Index_010_Form.Friend_Index_010_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 11
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_011_Mode = "T"
                            Friend_Index_011_Form.Friend_Index_011_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 12
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_012_Mode = "T"
                            Friend_Index_012_Form.Friend_Index_012_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 13
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_013_Mode = "T"
                            Friend_Index_013_Form.Friend_Index_013_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 14
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_014_Mode = "T"
                            Friend_Index_014_Form.Friend_Index_014_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 15
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_015_Mode = "T"
                            Friend_Index_015_Form.Friend_Index_015_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 16
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_016_Mode = "T"
                            Friend_Index_016_Form.Friend_Index_016_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 17
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_017_Mode = "T"
                            Friend_Index_017_Form.Friend_Index_017_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 18
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_018_Mode = "T"
                            Friend_Index_018_Form.Friend_Index_018_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 19
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_019_Mode = "T"
                            Friend_Index_019_Form.Friend_Index_019_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 20
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_020_Mode = "T"
                            Friend_Index_020_Form.Friend_Index_020_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 21
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_021_Mode = "T"
                            Friend_Index_021_Form.Friend_Index_021_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 22
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_022_Mode = "T"
                            Friend_Index_022_Form.Friend_Index_022_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 23
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_023_Mode = "T"
                            Friend_Index_023_Form.Friend_Index_023_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 24
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_024_Mode = "T"
                            Friend_Index_024_Form.Friend_Index_024_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    ' Reached on the 25th pass. For example, start 101 and end 130 bring entry 125
                    ' here and use dtIndex(24); entries 126 to 130 then go to forms 026 to 030.
                    Case Is = 25
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_025_Mode = "T"
                            Friend_Index_025_Form.Friend_Index_025_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 26
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_026_Mode = "T"
                            Friend_Index_026_Form.Friend_Index_026_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 27
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_027_Mode = "T"
                            Friend_Index_027_Form.Friend_Index_027_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 28
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_028_Mode = "T"
                            Friend_Index_028_Form.Friend_Index_028_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 29
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_029_Mode = "T"
                            Friend_Index_029_Form.Friend_Index_029_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 30
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_030_Mode = "T"
                            Friend_Index_030_Form.Friend_Index_030_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 31
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_031_Mode = "T"
                            Friend_Index_031_Form.Friend_Index_031_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 32
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_032_Mode = "T"
                            Friend_Index_032_Form.Friend_Index_032_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 33
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_033_Mode = "T"
                            Friend_Index_033_Form.Friend_Index_033_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 34
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_034_Mode = "T"
                            Friend_Index_034_Form.Friend_Index_034_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 35
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_035_Mode = "T"
                            Friend_Index_035_Form.Friend_Index_035_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 36
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_036_Mode = "T"
                            Friend_Index_036_Form.Friend_Index_036_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 37
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_037_Mode = "T"
                            Friend_Index_037_Form.Friend_Index_037_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 38
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_038_Mode = "T"
                            Friend_Index_038_Form.Friend_Index_038_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 39
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_039_Mode = "T"
                            Friend_Index_039_Form.Friend_Index_039_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 40
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_040_Mode = "T"
                            Friend_Index_040_Form.Friend_Index_040_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 41
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_041_Mode = "T"
                            Friend_Index_041_Form.Friend_Index_041_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 42
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_042_Mode = "T"
                            Friend_Index_042_Form.Friend_Index_042_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 43
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_043_Mode = "T"
                            Friend_Index_043_Form.Friend_Index_043_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 44
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_044_Mode = "T"
                            Friend_Index_044_Form.Friend_Index_044_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 45
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_045_Mode = "T"
                            Friend_Index_045_Form.Friend_Index_045_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 46
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_046_Mode = "T"
                            Friend_Index_046_Form.Friend_Index_046_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 47
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_047_Mode = "T"
                            Friend_Index_047_Form.Friend_Index_047_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 48
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_048_Mode = "T"
                            Friend_Index_048_Form.Friend_Index_048_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    Case Is = 49
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_049_Mode = "T"
                            Friend_Index_049_Form.Friend_Index_049_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                    ' The last mapped position. dtIndex(49) is the highest element this method
                    ' ever touches, whatever the size of the range.
                    Case Is = 50
                        If dtIndex(dtFolder_Index_Entry - 1).Mode <> "T" Then
                            dtIndex_Form_050_Mode = "T"
                            Friend_Index_050_Form.Friend_Index_050_Control()
                            dtIndex(dtFolder_Index_Entry - 1).Mode = "T"
                        End If
                End Select
                ' Advanced after the Select on every pass, whether a form was called, skipped
                ' because it was already "T", or unmatched past 50. This keeps position k aligned
                ' with the k-th entry of the range.
                dtFolder_Index_Entry = dtFolder_Index_Entry + 1
            Next dtFolder_Proc_Entry
            '-------------------------------------------------------------------------
            Me.TopMost = True
            ' Setting TopMost to True lifts this form above other windows. Setting it back to
            ' False drops the always-on-top state, so the form ends up in front without staying
            ' pinned there. It only happens when the guard passed.
            Me.TopMost = False
        End If
        '-------------------------------------------------------------------------
    End Sub
#End Region

End Class
