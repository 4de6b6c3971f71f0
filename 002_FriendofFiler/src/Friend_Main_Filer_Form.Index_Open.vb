' Lays out and opens one page of the filer. The main form is moved to a stored top edge, the
' folder form is stacked directly below it, and the index forms are stacked below that, shifted 12
' pixels to the right. The current page entry decides whether the up and down menu buttons are
' enabled, and a page entry of zero or less stops the work before any index is touched. For each
' folder entry in the start-to-end range, one of fifty numbered index forms gets its folder entry,
' its slot number and the current control request. That form is then either shown or told to run
' its control routine. All positions, counters and modes are fields rather than locals, so the
' start and end entries, page entries, form heights and dtIndex records must be filled in before
' this routine runs, and the values it writes stay behind for later calls.
Partial Public Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The work happens in a fixed order. Each top edge is computed from the one above it, so the
    ''' form top and the stored form and folder heights must already be correct. The button states
    ''' come next, then the header text, then the loop that places and drives one index form per
    ''' folder entry. Last, a TopMost toggle brings the main form to the front.
    ''' </summary>
    Private Sub Friend_Main_Folder_Index_Form_Open()
        'Open Requested Folder

        'Set Folder Location
        Me.Top = dtFolder_Form_Top

        ' The folder form sits right under the main form. With a form top of 100 and a stored form
        ' height of 40, its top becomes 140. The stored height is used, not the live Height, so it
        ' must match the form's real size or the stack will show a gap or an overlap.
        dtFolder_Folder_Top = (dtFolder_Form_Top + dtFolder_Form_Height)
        ' Both left edges are copied from the main form's current Left, so the folder column lines
        ' up with wherever the main form now is horizontally. Only the top edge was forced above.
        dtFolder_Form_Left = Me.Left
        dtFolder_Folder_Left = Me.Left
        ' Index forms start under the folder form. Continuing the example, a folder height of 60
        ' puts the first index top at 140 + 60 = 200.
        dtFolder_Index_Top = (dtFolder_Folder_Top + dtFolder_Folder_Height)
        ' Index forms are indented 12 pixels from the folder column, so a folder left of 300 gives
        ' every index form a left of 312.
        dtFolder_Index_Left = (dtFolder_Folder_Left + 12)

        'Check Parent Stack Options

        'Friend_Folder_Form Stack
        Friend_Folder_Form.Show()

        'Friend_Index_001_Form _ Friend_Index_050_Form Stack
        If (dtPage_Proc_Entry > 0) Then
            ' A page entry of zero or less is handled by the Else below. From page 2 up there is a
            ' page above, so UP is enabled; on page 1 it is off. For example, page 1 of 3 gives UP
            ' off and DOWN on, page 3 of 3 gives UP on and DOWN off, and page 1 of 1 leaves both
            ' off.
            If (dtPage_Proc_Entry > 1) Then
                Friend_Filer_Menu_UP_Button.Enabled = True
            Else
                Friend_Filer_Menu_UP_Button.Enabled = False
            End If

            ' DOWN is offered only while a later page exists, so the last page entry must be
            ' strictly greater than the current one. Equal values mean this is the final page.
            If (dtPage_Last_Entry > dtPage_Proc_Entry) Then
                Friend_Filer_Menu_DOWN_Button.Enabled = True
            Else
                Friend_Filer_Menu_DOWN_Button.Enabled = False
            End If
        Else
            ' With no valid page entry, both buttons are turned off and the routine leaves at
            ' once. By then the folder form has been shown and the positions computed, but the
            ' header text and the index forms are not touched, so they keep whatever they held
            ' before.
            Friend_Filer_Menu_UP_Button.Enabled = False
            Friend_Filer_Menu_DOWN_Button.Enabled = False
            Exit Sub
        End If

        'Page Filer Data Button
        dtFolder_Form_Hdr = "< " & dtFolder_Start_Folder_Entry & " - " & dtFolder_Ended_Folder_Entry & " >  "

        ' The button text is the range marker followed by the title. For example, start 3 and end
        ' 7 give "< 3 - 7 >  " and then the title, with the two trailing spaces separating marker
        ' from title. The same marker stays stored in dtFolder_Form_Hdr.
        Friend_Filer_Data_Button.Text = dtFolder_Form_Hdr & dtFolder_Form_Title 'Request by Text

        'Open Requested Index _ Vary by Free Index Part
        dtFolder_Index_Entry = 1
        ' dtFolder_Index_Entry is the 1-based slot number and dtFolder_Index_Top_Next is the
        ' running top edge. Both restart here, so every page fills slots from slot 1 at the first
        ' index top, whatever the previous page left. If start is greater than end, the loop below
        ' never runs and no index form is placed, although the header still shows that range.
        dtFolder_Index_Top_Next = dtFolder_Index_Top
        dtFolder_Index_Start_Entry = 1 'Inital Start by Free Index Old Entry

        'Folder Driven Index
        For dtFolder_Proc_Entry = dtFolder_Start_Folder_Entry To dtFolder_Ended_Folder_Entry

            'Set Next Index Control Top
            dtIndex(dtFolder_Index_Entry - 1).Top = dtFolder_Index_Top_Next
            ' Records in dtIndex are zero-based, hence Entry - 1. Top and Left are written before
            ' the Select below, so the record already holds its new position when the slot's form
            ' is shown or controlled.
            dtIndex(dtFolder_Index_Entry - 1).Left = dtFolder_Index_Left

            ' The slot number, not the folder entry, picks the form. The first folder entry of a
            ' page always goes to Friend_Index_001_Form, the second to 002, and so on up to fifty
            ' slots. With a range of 3 to 7, slots 1 to 5 receive folder entries 3 to 7. A slot
            ' number above 50 matches no Case, so that slot gets only its position and height
            ' step.
            Select Case dtFolder_Index_Entry
                Case 1
                    ' The slot record keeps the folder entry it now stands for, so slot 1 on a
                    ' page starting at entry 3 holds 3.
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    ' The form's entry field is set to its slot number, here 1. The If on the next
                    ' line uses that number to reach the same dtIndex record.
                    dtIndex_Form_001_Entry = dtFolder_Index_Entry
                    ' The record's Mode picks the path. A Mode of exactly "T" makes the form
                    ' appear through Show. Any other value, an unset Mode included, calls
                    ' Friend_Index_001_Control directly instead.
                    If (dtIndex(dtIndex_Form_001_Entry - 1).Mode = "T") Then
                        ' Both branches store the same control request in the form's mode field
                        ' before acting, so the current request is in place whichever path runs.
                        dtIndex_Form_001_Mode = dtFolder_Control_Reqest
                        Friend_Index_001_Form.Show()
                    Else
                        dtIndex_Form_001_Mode = dtFolder_Control_Reqest
                        ' On this path the routine does not show the form; it only calls the
                        ' form's control routine, with the mode field already set.
                        Friend_Index_001_Form.Friend_Index_001_Control()
                    End If

                ' Slot 2 repeats the slot 1 steps with its own entry and mode fields and
                ' Friend_Index_002_Form. Every Case down to 50 follows the same pattern, so a
                ' change to one slot's handling must be made in each Case to keep the slots alike.
                Case 2
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    ' dtIndex_Form_002_Entry becomes 2, which points the Mode check at dtIndex(1),
                    ' the second record.
                    dtIndex_Form_002_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_002_Entry - 1).Mode = "T") Then
                        dtIndex_Form_002_Mode = dtFolder_Control_Reqest
                        Friend_Index_002_Form.Show()
                    Else
                        dtIndex_Form_002_Mode = dtFolder_Control_Reqest
                        Friend_Index_002_Form.Friend_Index_002_Control()
                    End If

                Case 3
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_003_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_003_Entry - 1).Mode = "T") Then
                        dtIndex_Form_003_Mode = dtFolder_Control_Reqest
                        Friend_Index_003_Form.Show()
                    Else
                        dtIndex_Form_003_Mode = dtFolder_Control_Reqest
                        Friend_Index_003_Form.Friend_Index_003_Control()
                    End If

                Case 4
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_004_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_004_Entry - 1).Mode = "T") Then
                        dtIndex_Form_004_Mode = dtFolder_Control_Reqest
                        Friend_Index_004_Form.Show()
                    Else
                        dtIndex_Form_004_Mode = dtFolder_Control_Reqest
                        Friend_Index_004_Form.Friend_Index_004_Control()
                    End If

                Case 5
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_005_Entry = dtFolder_Index_Entry
                    ' As in slot 1, only a Mode of exactly "T" shows the form. Any other Mode
                    ' sends slot 5 to Friend_Index_005_Control.
                    If (dtIndex(dtIndex_Form_005_Entry - 1).Mode = "T") Then
                        dtIndex_Form_005_Mode = dtFolder_Control_Reqest
                        Friend_Index_005_Form.Show()
                    Else
                        dtIndex_Form_005_Mode = dtFolder_Control_Reqest
                        Friend_Index_005_Form.Friend_Index_005_Control()
                    End If

                Case 6
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_006_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_006_Entry - 1).Mode = "T") Then
                        dtIndex_Form_006_Mode = dtFolder_Control_Reqest
                        Friend_Index_006_Form.Show()
                    Else
                        dtIndex_Form_006_Mode = dtFolder_Control_Reqest
                        Friend_Index_006_Form.Friend_Index_006_Control()
                    End If

                Case 7
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_007_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_007_Entry - 1).Mode = "T") Then
                        dtIndex_Form_007_Mode = dtFolder_Control_Reqest
                        Friend_Index_007_Form.Show()
                    Else
                        dtIndex_Form_007_Mode = dtFolder_Control_Reqest
                        Friend_Index_007_Form.Friend_Index_007_Control()
                    End If

                Case 8
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_008_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_008_Entry - 1).Mode = "T") Then
                        dtIndex_Form_008_Mode = dtFolder_Control_Reqest
                        Friend_Index_008_Form.Show()
                    Else
                        dtIndex_Form_008_Mode = dtFolder_Control_Reqest
                        Friend_Index_008_Form.Friend_Index_008_Control()
                    End If

                Case 9
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_009_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_009_Entry - 1).Mode = "T") Then
                        dtIndex_Form_009_Mode = dtFolder_Control_Reqest
                        Friend_Index_009_Form.Show()
                    Else
                        dtIndex_Form_009_Mode = dtFolder_Control_Reqest
                        Friend_Index_009_Form.Friend_Index_009_Control()
                    End If

                ' Slot 10 is reached only when the page range covers at least ten entries. With
                ' start 21 and end 30, entry 30 lands here.
                Case 10
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    ' dtIndex_Form_010_Entry becomes 10, so the Mode check reads dtIndex(9).
                    dtIndex_Form_010_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_010_Entry - 1).Mode = "T") Then
                        dtIndex_Form_010_Mode = dtFolder_Control_Reqest
                        Friend_Index_010_Form.Show()
                    Else
                        dtIndex_Form_010_Mode = dtFolder_Control_Reqest
                        Friend_Index_010_Form.Friend_Index_010_Control()
                    End If

                Case 11
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_011_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_011_Entry - 1).Mode = "T") Then
                        dtIndex_Form_011_Mode = dtFolder_Control_Reqest
                        Friend_Index_011_Form.Show()
                    Else
                        dtIndex_Form_011_Mode = dtFolder_Control_Reqest
                        Friend_Index_011_Form.Friend_Index_011_Control()
                    End If

                Case 12
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_012_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_012_Entry - 1).Mode = "T") Then
                        dtIndex_Form_012_Mode = dtFolder_Control_Reqest
                        Friend_Index_012_Form.Show()
                    Else
                        dtIndex_Form_012_Mode = dtFolder_Control_Reqest
                        Friend_Index_012_Form.Friend_Index_012_Control()
                    End If

                Case 13
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_013_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_013_Entry - 1).Mode = "T") Then
                        dtIndex_Form_013_Mode = dtFolder_Control_Reqest
                        Friend_Index_013_Form.Show()
                    Else
                        dtIndex_Form_013_Mode = dtFolder_Control_Reqest
                        Friend_Index_013_Form.Friend_Index_013_Control()
                    End If

                Case 14
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_014_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_014_Entry - 1).Mode = "T") Then
                        dtIndex_Form_014_Mode = dtFolder_Control_Reqest
                        Friend_Index_014_Form.Show()
                    Else
                        dtIndex_Form_014_Mode = dtFolder_Control_Reqest
                        Friend_Index_014_Form.Friend_Index_014_Control()
                    End If

                Case 15
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_015_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_015_Entry - 1).Mode = "T") Then
                        dtIndex_Form_015_Mode = dtFolder_Control_Reqest
                        Friend_Index_015_Form.Show()
                    Else
                        dtIndex_Form_015_Mode = dtFolder_Control_Reqest
                        Friend_Index_015_Form.Friend_Index_015_Control()
                    End If

                Case 16
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_016_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_016_Entry - 1).Mode = "T") Then
                        dtIndex_Form_016_Mode = dtFolder_Control_Reqest
                        Friend_Index_016_Form.Show()
                    Else
                        dtIndex_Form_016_Mode = dtFolder_Control_Reqest
                        Friend_Index_016_Form.Friend_Index_016_Control()
                    End If

                Case 17
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_017_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_017_Entry - 1).Mode = "T") Then
                        dtIndex_Form_017_Mode = dtFolder_Control_Reqest
                        Friend_Index_017_Form.Show()
                    Else
                        dtIndex_Form_017_Mode = dtFolder_Control_Reqest
                        Friend_Index_017_Form.Friend_Index_017_Control()
                    End If

                Case 18
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_018_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_018_Entry - 1).Mode = "T") Then
                        dtIndex_Form_018_Mode = dtFolder_Control_Reqest
                        Friend_Index_018_Form.Show()
                    Else
                        dtIndex_Form_018_Mode = dtFolder_Control_Reqest
                        Friend_Index_018_Form.Friend_Index_018_Control()
                    End If

                Case 19
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_019_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_019_Entry - 1).Mode = "T") Then
                        dtIndex_Form_019_Mode = dtFolder_Control_Reqest
                        Friend_Index_019_Form.Show()
                    Else
                        dtIndex_Form_019_Mode = dtFolder_Control_Reqest
                        Friend_Index_019_Form.Friend_Index_019_Control()
                    End If

                ' Slot 20 needs a range of at least twenty entries. Its top is the first index top
                ' plus the stored heights of slots 1 to 19, added one by one at the bottom of the
                ' loop.
                Case 20
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_020_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_020_Entry - 1).Mode = "T") Then
                        dtIndex_Form_020_Mode = dtFolder_Control_Reqest
                        Friend_Index_020_Form.Show()
                    Else
                        dtIndex_Form_020_Mode = dtFolder_Control_Reqest
                        Friend_Index_020_Form.Friend_Index_020_Control()
                    End If

                Case 21
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_021_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_021_Entry - 1).Mode = "T") Then
                        dtIndex_Form_021_Mode = dtFolder_Control_Reqest
                        Friend_Index_021_Form.Show()
                    Else
                        dtIndex_Form_021_Mode = dtFolder_Control_Reqest
                        Friend_Index_021_Form.Friend_Index_021_Control()
                    End If

                Case 22
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_022_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_022_Entry - 1).Mode = "T") Then
                        dtIndex_Form_022_Mode = dtFolder_Control_Reqest
                        Friend_Index_022_Form.Show()
                    Else
                        dtIndex_Form_022_Mode = dtFolder_Control_Reqest
                        Friend_Index_022_Form.Friend_Index_022_Control()
                    End If

                Case 23
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_023_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_023_Entry - 1).Mode = "T") Then
                        dtIndex_Form_023_Mode = dtFolder_Control_Reqest
                        Friend_Index_023_Form.Show()
                    Else
                        dtIndex_Form_023_Mode = dtFolder_Control_Reqest
                        Friend_Index_023_Form.Friend_Index_023_Control()
                    End If

                Case 24
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_024_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_024_Entry - 1).Mode = "T") Then
                        dtIndex_Form_024_Mode = dtFolder_Control_Reqest
                        Friend_Index_024_Form.Show()
                    Else
                        dtIndex_Form_024_Mode = dtFolder_Control_Reqest
                        Friend_Index_024_Form.Friend_Index_024_Control()
                    End If

                ' Slot 25 is halfway through the fixed slots. As in every Case, its Folder_Entry
                ' is start plus 24, so a range starting at 1 gives it entry 25.
                Case 25
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_025_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_025_Entry - 1).Mode = "T") Then
                        dtIndex_Form_025_Mode = dtFolder_Control_Reqest
                        Friend_Index_025_Form.Show()
                    Else
                        dtIndex_Form_025_Mode = dtFolder_Control_Reqest
                        Friend_Index_025_Form.Friend_Index_025_Control()
                    End If

                Case 26
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_026_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_026_Entry - 1).Mode = "T") Then
                        dtIndex_Form_026_Mode = dtFolder_Control_Reqest
                        Friend_Index_026_Form.Show()
                    Else
                        dtIndex_Form_026_Mode = dtFolder_Control_Reqest
                        Friend_Index_026_Form.Friend_Index_026_Control()
                    End If

                Case 27
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_027_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_027_Entry - 1).Mode = "T") Then
                        dtIndex_Form_027_Mode = dtFolder_Control_Reqest
                        Friend_Index_027_Form.Show()
                    Else
                        dtIndex_Form_027_Mode = dtFolder_Control_Reqest
                        Friend_Index_027_Form.Friend_Index_027_Control()
                    End If

                Case 28
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_028_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_028_Entry - 1).Mode = "T") Then
                        dtIndex_Form_028_Mode = dtFolder_Control_Reqest
                        Friend_Index_028_Form.Show()
                    Else
                        dtIndex_Form_028_Mode = dtFolder_Control_Reqest
                        Friend_Index_028_Form.Friend_Index_028_Control()
                    End If

                Case 29
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_029_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_029_Entry - 1).Mode = "T") Then
                        dtIndex_Form_029_Mode = dtFolder_Control_Reqest
                        Friend_Index_029_Form.Show()
                    Else
                        dtIndex_Form_029_Mode = dtFolder_Control_Reqest
                        Friend_Index_029_Form.Friend_Index_029_Control()
                    End If

                Case 30
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_030_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_030_Entry - 1).Mode = "T") Then
                        dtIndex_Form_030_Mode = dtFolder_Control_Reqest
                        Friend_Index_030_Form.Show()
                    Else
                        dtIndex_Form_030_Mode = dtFolder_Control_Reqest
                        Friend_Index_030_Form.Friend_Index_030_Control()
                    End If

                Case 31
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_031_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_031_Entry - 1).Mode = "T") Then
                        dtIndex_Form_031_Mode = dtFolder_Control_Reqest
                        Friend_Index_031_Form.Show()
                    Else
                        dtIndex_Form_031_Mode = dtFolder_Control_Reqest
                        Friend_Index_031_Form.Friend_Index_031_Control()
                    End If

                Case 32
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_032_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_032_Entry - 1).Mode = "T") Then
                        dtIndex_Form_032_Mode = dtFolder_Control_Reqest
                        Friend_Index_032_Form.Show()
                    Else
                        dtIndex_Form_032_Mode = dtFolder_Control_Reqest
                        Friend_Index_032_Form.Friend_Index_032_Control()
                    End If

                Case 33
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_033_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_033_Entry - 1).Mode = "T") Then
                        dtIndex_Form_033_Mode = dtFolder_Control_Reqest
                        Friend_Index_033_Form.Show()
                    Else
                        dtIndex_Form_033_Mode = dtFolder_Control_Reqest
                        Friend_Index_033_Form.Friend_Index_033_Control()
                    End If

                Case 34
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_034_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_034_Entry - 1).Mode = "T") Then
                        dtIndex_Form_034_Mode = dtFolder_Control_Reqest
                        Friend_Index_034_Form.Show()
                    Else
                        dtIndex_Form_034_Mode = dtFolder_Control_Reqest
                        Friend_Index_034_Form.Friend_Index_034_Control()
                    End If

                Case 35
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_035_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_035_Entry - 1).Mode = "T") Then
                        dtIndex_Form_035_Mode = dtFolder_Control_Reqest
                        Friend_Index_035_Form.Show()
                    Else
                        dtIndex_Form_035_Mode = dtFolder_Control_Reqest
                        Friend_Index_035_Form.Friend_Index_035_Control()
                    End If

                Case 36
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_036_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_036_Entry - 1).Mode = "T") Then
                        dtIndex_Form_036_Mode = dtFolder_Control_Reqest
                        Friend_Index_036_Form.Show()
                    Else
                        dtIndex_Form_036_Mode = dtFolder_Control_Reqest
                        Friend_Index_036_Form.Friend_Index_036_Control()
                    End If

                Case 37
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_037_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_037_Entry - 1).Mode = "T") Then
                        dtIndex_Form_037_Mode = dtFolder_Control_Reqest
                        Friend_Index_037_Form.Show()
                    Else
                        dtIndex_Form_037_Mode = dtFolder_Control_Reqest
                        Friend_Index_037_Form.Friend_Index_037_Control()
                    End If

                Case 38
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_038_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_038_Entry - 1).Mode = "T") Then
                        dtIndex_Form_038_Mode = dtFolder_Control_Reqest
                        Friend_Index_038_Form.Show()
                    Else
                        dtIndex_Form_038_Mode = dtFolder_Control_Reqest
                        Friend_Index_038_Form.Friend_Index_038_Control()
                    End If

                Case 39
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_039_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_039_Entry - 1).Mode = "T") Then
                        dtIndex_Form_039_Mode = dtFolder_Control_Reqest
                        Friend_Index_039_Form.Show()
                    Else
                        dtIndex_Form_039_Mode = dtFolder_Control_Reqest
                        Friend_Index_039_Form.Friend_Index_039_Control()
                    End If

                ' Slots past the page's last entry are not reached in this call. Their dtIndex
                ' records, entry and mode fields and forms keep what an earlier page gave them.
                ' For example, a page of five entries leaves slots 6 to 50, this one included,
                ' unchanged.
                Case 40
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_040_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_040_Entry - 1).Mode = "T") Then
                        dtIndex_Form_040_Mode = dtFolder_Control_Reqest
                        Friend_Index_040_Form.Show()
                    Else
                        dtIndex_Form_040_Mode = dtFolder_Control_Reqest
                        Friend_Index_040_Form.Friend_Index_040_Control()
                    End If

                Case 41
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_041_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_041_Entry - 1).Mode = "T") Then
                        dtIndex_Form_041_Mode = dtFolder_Control_Reqest
                        Friend_Index_041_Form.Show()
                    Else
                        dtIndex_Form_041_Mode = dtFolder_Control_Reqest
                        Friend_Index_041_Form.Friend_Index_041_Control()
                    End If

                Case 42
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_042_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_042_Entry - 1).Mode = "T") Then
                        dtIndex_Form_042_Mode = dtFolder_Control_Reqest
                        Friend_Index_042_Form.Show()
                    Else
                        dtIndex_Form_042_Mode = dtFolder_Control_Reqest
                        Friend_Index_042_Form.Friend_Index_042_Control()
                    End If

                Case 43
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_043_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_043_Entry - 1).Mode = "T") Then
                        dtIndex_Form_043_Mode = dtFolder_Control_Reqest
                        Friend_Index_043_Form.Show()
                    Else
                        dtIndex_Form_043_Mode = dtFolder_Control_Reqest
                        Friend_Index_043_Form.Friend_Index_043_Control()
                    End If

                Case 44
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_044_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_044_Entry - 1).Mode = "T") Then
                        dtIndex_Form_044_Mode = dtFolder_Control_Reqest
                        Friend_Index_044_Form.Show()
                    Else
                        dtIndex_Form_044_Mode = dtFolder_Control_Reqest
                        Friend_Index_044_Form.Friend_Index_044_Control()
                    End If

                Case 45
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_045_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_045_Entry - 1).Mode = "T") Then
                        dtIndex_Form_045_Mode = dtFolder_Control_Reqest
                        Friend_Index_045_Form.Show()
                    Else
                        dtIndex_Form_045_Mode = dtFolder_Control_Reqest
                        Friend_Index_045_Form.Friend_Index_045_Control()
                    End If

                Case 46
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_046_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_046_Entry - 1).Mode = "T") Then
                        dtIndex_Form_046_Mode = dtFolder_Control_Reqest
                        Friend_Index_046_Form.Show()
                    Else
                        dtIndex_Form_046_Mode = dtFolder_Control_Reqest
                        Friend_Index_046_Form.Friend_Index_046_Control()
                    End If

                Case 47
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_047_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_047_Entry - 1).Mode = "T") Then
                        dtIndex_Form_047_Mode = dtFolder_Control_Reqest
                        Friend_Index_047_Form.Show()
                    Else
                        dtIndex_Form_047_Mode = dtFolder_Control_Reqest
                        Friend_Index_047_Form.Friend_Index_047_Control()
                    End If

                Case 48
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_048_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_048_Entry - 1).Mode = "T") Then
                        dtIndex_Form_048_Mode = dtFolder_Control_Reqest
                        Friend_Index_048_Form.Show()
                    Else
                        dtIndex_Form_048_Mode = dtFolder_Control_Reqest
                        Friend_Index_048_Form.Friend_Index_048_Control()
                    End If

                Case 49
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    dtIndex_Form_049_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_049_Entry - 1).Mode = "T") Then
                        dtIndex_Form_049_Mode = dtFolder_Control_Reqest
                        Friend_Index_049_Form.Show()
                    Else
                        dtIndex_Form_049_Mode = dtFolder_Control_Reqest
                        Friend_Index_049_Form.Friend_Index_049_Control()
                    End If

                ' Slot 50 is the last slot that has a form. A page needs a range of fifty entries,
                ' for example 1 to 50, to reach it.
                Case 50
                    dtIndex(dtFolder_Index_Entry - 1).Folder_Entry = dtFolder_Proc_Entry

                    ' Its entry field becomes 50, and the Mode check reads dtIndex(49), the
                    ' highest record this Select uses.
                    dtIndex_Form_050_Entry = dtFolder_Index_Entry
                    If (dtIndex(dtIndex_Form_050_Entry - 1).Mode = "T") Then
                        dtIndex_Form_050_Mode = dtFolder_Control_Reqest
                        Friend_Index_050_Form.Show()
                    Else
                        dtIndex_Form_050_Mode = dtFolder_Control_Reqest
                        Friend_Index_050_Form.Friend_Index_050_Control()
                    End If

            End Select

            ' The next slot's top is this slot's top plus the height stored in its record, so
            ' slots stack without gaps even when heights differ. Starting at 200 with heights of
            ' 30 and 45, slot 2 goes to 230 and slot 3 to 275. The height is read after the form
            ' was shown or controlled, so whatever value the record holds at that moment is the
            ' one used.
            dtFolder_Index_Top_Next = (dtFolder_Index_Top_Next + dtIndex(dtFolder_Index_Entry - 1).Height)
            ' Slot and folder entry advance together, so the slot number always equals the folder
            ' entry minus start plus one.
            dtFolder_Index_Entry = (dtFolder_Index_Entry + 1)
        Next dtFolder_Proc_Entry

        'Enforce to Top of Screen
        Me.TopMost = True
        ' Turning TopMost on and straight back off raises the main form above other windows
        ' without leaving it pinned on top.
        Me.TopMost = False

    End Sub
End Class
