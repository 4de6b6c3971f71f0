Partial Public Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out the tabs of the page named by dtMenu_Page_Proc_Entry as a column to the right of
    ''' the menu form, one tab form per index entry, with slot 1 level with the menu's top. Entry
    ''' numbers are 1-based throughout, and every table read subtracts 1. dtMenu_Page_Proc_Entry
    ''' must name an existing page. Start_Entry through Start_Entry + Use_Entry - 1 must all lie
    ''' inside dtIndex, or the table access fails partway and the tabs already placed stay as they
    ''' are.
    ''' </summary>
    Private Sub Friend_Menu_Index_Form_Open_Sub()
        ' Term mode is set to "N" and the close timer cleared before any tab form is shown or
        ' controlled in this pass.
        Friend_Module_Table.dfMenu_Form_Term_Mode = "N"c
        Friend_Module_Table.dfMenu_Form_Index_Close_Timer = 0
        ' The column starts level with the menu form's top, and each pass moves it down by one
        ' entry's height.
        Friend_Module_Table.dtIndex_Form_Top = Friend_Module_Table.dtMenu_Form_Top
        ' All tabs share one left edge, the menu's right edge in its open width. Example: menu
        ' left 200 and open width 150 put every tab at left 350.
        Friend_Module_Table.dfIndex_Form_Left = Friend_Module_Table.dtMenu_Form_Left + Friend_Module_Table.dtMenu_Form_Width_Open
        ' The page table is 1-based by entry number and is read at dtMenu_Page_Proc_Entry - 1.
        Friend_Module_Table.dtMenu_Index_Start_Entry = Friend_Module_Table.dtPage(Friend_Module_Table.dtMenu_Page_Proc_Entry - 1).Start_Entry
        ' This routine copies Ended_Entry but bounds its walk by Use_Entry alone. Example:
        ' Start_Entry 11 with Use_Entry 5 walks entries 11 to 15, whatever Ended_Entry holds.
        Friend_Module_Table.dtMenu_Index_Ended_Entry = Friend_Module_Table.dtPage(Friend_Module_Table.dtMenu_Page_Proc_Entry - 1).Ended_Entry
        ' Use_Entry, counted from Start_Entry, sets how many entries are laid out on this pass.
        Friend_Module_Table.dtMenu_Index_Make_Entry = Friend_Module_Table.dtPage(Friend_Module_Table.dtMenu_Page_Proc_Entry - 1).Use_Entry
        ' The walk begins at the page's first entry and advances one entry per pass, in step with
        ' the loop position.
        Friend_Module_Table.dtMenu_Index_Select_Entry = Friend_Module_Table.dtMenu_Index_Start_Entry
        ' Runs Use_Entry times. Zero or a negative count opens nothing and leaves every slot form
        ' as it was. The counter is a shared field in Friend_Module_Table, not a local. Any
        ' routine called in the body that writes it changes which slots are filled and how many
        ' passes remain. Loop positions above 40 match no Case: the entry is still edited and the
        ' column still moves down, but no form shows it.
        For Friend_Module_Table.dtMenu_Index_Loop_Entry = 1 To Friend_Module_Table.dtMenu_Index_Make_Entry
            ' Loads the current entry into dtIndex_Param for the two calls that follow. Whatever
            ' they leave in it is written back to the same entry after them.
            Friend_Module_Table.dtIndex_Param = Friend_Module_Table.dtIndex(Friend_Module_Table.dtMenu_Index_Select_Entry - 1)
            ' Runs on the entry held in dtIndex_Param, before the button text is edited.
            Call Friend_of_Shortcut.Friend_Module_Param.Friend_Module_Master_Sub_Index_Botton_Size_Check()
            ' dtButton_Edit is read right after this call, so it has to hold this entry's button
            ' when the call returns.
            Call Friend_of_Shortcut.Friend_Module_Index_Button.Friend_Module_Index_Sub_Button_Text_Edit()
            ' The button array is indexed by loop position, not by table entry. On a page whose
            ' Start_Entry is 11, entry 11 goes to dtButton_Index(0). Only the first Use_Entry
            ' elements are written; later elements keep what they held.
            Friend_Module_Table.dtButton_Index(Friend_Module_Table.dtMenu_Index_Loop_Entry - 1) = Friend_Module_Table.dtButton_Edit
            ' Copies dtIndex_Param, as left by the size check and the text edit, back into the
            ' table. This step has to stay after those two calls and before the Case block. Top
            ' and Left are then written straight into dtIndex. If the copy-back were moved after
            ' them, dtIndex_Param could overwrite the new position.
            Friend_Module_Table.dtIndex(Friend_Module_Table.dtMenu_Index_Select_Entry - 1) = Friend_Module_Table.dtIndex_Param
            ' The loop position picks the slot form, so slot K always gets the K-th entry of the
            ' page, whatever its table number. Each Case repeats the same steps on its own slot
            ' fields and its own form.
            Select Case Friend_Module_Table.dtMenu_Index_Loop_Entry
                ' On the first pass Select_Entry still equals Start_Entry, so slot 1 reads
                ' dtIndex(Start_Entry - 1). Example: Start_Entry 11 reads dtIndex(10) and stores
                ' its button in dtButton_Index(0).
                Case 1
                    ' Records which table entry slot 1 now shows. For a page starting at entry 11,
                    ' this is 11.
                    Friend_Module_Table.dtIndex_Form_001_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Top and Left go into the table after the copy-back, so dtIndex_Param cannot
                    ' replace them during this pass.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_001_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    ' dfIndex_Form_Left is computed once before the loop, so every slot gets the
                    ' same Left even if the menu's left or open width changes while the loop runs.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_001_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    ' Mode is compared as a String, while Status below is compared as a Char. "T"
                    ' takes the Show path, and any other Mode calls the slot form's control
                    ' routine instead.
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_001_Entry - 1).Mode = "T" Then
                        ' Set before Show so the request is already in place when the form's own
                        ' code runs during Show.
                        Friend_Module_Table.dtIndex_Form_001_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' Status "N" or "Z" replaces the entry's button width, width and height
                        ' with the dtIndex_Not_Use values, and any other status keeps the stored
                        ' sizes. Only the Show path applies these defaults; the control path never
                        ' resizes an entry here.
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_001_Entry - 1).Status = "N"c _
                        OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_001_Entry - 1).Status = "Z"c Then
                            ' The default sizes are stored in the entry itself, so they remain
                            ' after this pass, and the new height feeds the stacking step after
                            ' the Case block.
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_001_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            ' For an entry with Status "N" or "Z", these writes replace whatever
                            ' Button_Width and Width the copy-back just stored from dtIndex_Param,
                            ' so those values do not survive for that entry.
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_001_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            ' Height is the one default that changes the layout here, because the
                            ' stacking step reads it. Example: a stored height of 60 reset to a
                            ' default of 24 moves every later tab up by 36.
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_001_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' Reached only for Mode "T", with Top, Left and any default sizes already
                        ' written to the table.
                        Friend_Index_001_Form.Show()
                    Else
                        ' Set before the control call, as on the Show path, so both paths leave
                        ' the same request for slot 1.
                        Friend_Module_Table.dtIndex_Form_001_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' Other modes update the slot form through its control routine instead of
                        ' Show, and the stored sizes stay as they are.
                        Friend_Index_001_Form.Friend_Index_001_Control()
                    End If
                ' Slot 2 takes entry Start_Entry + 1, with the same steps as slot 1. Its top is
                ' the menu top plus the first entry's height.
                Case 2
                    ' The slot field is written first because the next two lines index dtIndex
                    ' through it. Written after them, Top and Left would land on whichever entry
                    ' slot 2 showed on an earlier open. Example: Start_Entry 1 stores 2 here, and
                    ' the writes go to dtIndex(1).
                    Friend_Module_Table.dtIndex_Form_002_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_002_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_002_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    ' Mode is read from the table after the copy-back. A Mode that the size check
                    ' or text edit left in dtIndex_Param therefore decides between Show and the
                    ' control routine.
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_002_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_002_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' Status is also read after the copy-back. Because of OrElse, the second
                        ' read happens only when Status is not "N".
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_002_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_002_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_002_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_002_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_002_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' Show is reached with the table already holding this entry's Top, Left
                        ' and, for status "N" or "Z", the default sizes. Nothing in this routine
                        ' writes the entry again before the stacking step reads its Height.
                        Friend_Index_002_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_002_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' The control path leaves Button_Width, Width and Height as the copy-back
                        ' stored them. The stacking step therefore uses the stored height even
                        ' when Status is "N" or "Z".
                        Friend_Index_002_Form.Friend_Index_002_Control()
                    End If
                ' Slot 3 takes entry Start_Entry + 2, placed below the first two tabs. The steps
                ' match slot 1.
                Case 3
                    ' On the third pass Select_Entry is Start_Entry + 2. Example: a page starting
                    ' at entry 5 stores 7 here, and the next lines write dtIndex(6).
                    Friend_Module_Table.dtIndex_Form_003_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: menu top 100 with entry heights 25 and 35 gives slot 3 a Top of 100
                    ' + 25 + 35 = 160.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_003_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_003_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_003_Entry - 1).Mode = "T" Then
                        ' The slot mode is set before the Status test, so it is set for every Mode
                        ' "T" entry whether or not the defaults are applied.
                        Friend_Module_Table.dtIndex_Form_003_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_003_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_003_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_003_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_003_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_003_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_003_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_003_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' Slot 3's button was stored in dtButton_Index(2) earlier in this pass,
                        ' before either path runs.
                        Friend_Index_003_Form.Friend_Index_003_Control()
                    End If
                ' Slot 4 takes entry Start_Entry + 3. Its top is the menu top plus the heights of
                ' the first three entries.
                Case 4
                    ' Example: Start_Entry 21 makes slot 4 hold entry 24, read and written at
                    ' dtIndex(23), with its button in dtButton_Index(3).
                    Friend_Module_Table.dtIndex_Form_004_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_004_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_004_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    ' There is no third outcome. Each slot the loop reaches is either shown or
                    ' controlled, depending only on whether Mode equals "T".
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_004_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_004_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_004_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_004_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_004_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_004_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_004_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' Show is called on every open whose entry has Mode "T", whether or not
                        ' slot 4 showed that entry on an earlier open.
                        Friend_Index_004_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_004_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' Example: slot 4 with Mode "M" reaches this call with its Top and Left
                        ' already updated and its sizes left as the copy-back stored them.
                        Friend_Index_004_Form.Friend_Index_004_Control()
                    End If
                ' Slot 5 takes entry Start_Entry + 4. Mode "T" shows the form; other modes call
                ' its control routine.
                Case 5
                    ' Slot fields are written only when their pass is reached. Example: Use_Entry
                    ' 3 leaves dtIndex_Form_005_Entry holding whatever an earlier open stored.
                    Friend_Module_Table.dtIndex_Form_005_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: menu top 50 with four entries 20 high above this one puts slot 5 at
                    ' 50 + 4 × 20 = 130.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_005_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_005_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_005_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_005_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_005_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_005_Entry - 1).Status = "Z"c Then
                            ' The default values come from the single dtIndex_Not_Use record, so
                            ' every reset entry on the page gets identical sizes.
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_005_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_005_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_005_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_005_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_005_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' The control routine is called on the slot 5 form even when its entry had
                        ' Mode "T" on an earlier open. Nothing in this routine hides the form
                        ' first.
                        Friend_Index_005_Form.Friend_Index_005_Control()
                    End If
                ' Slot 6 takes entry Start_Entry + 5. Status "N" or "Z" on the Show path resets it
                ' to the default sizes.
                Case 6
                    ' Example: Start_Entry 31 stores 36 here, and the Top and Left below go to
                    ' dtIndex(35).
                    Friend_Module_Table.dtIndex_Form_006_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_006_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_006_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    ' Mode and Status are read from dtIndex, not from dtIndex_Param. At this point
                    ' both hold the same entry because of the copy-back.
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_006_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_006_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_006_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_006_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_006_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_006_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_006_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_006_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_006_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' Whichever path runs, the stacking step afterwards reads this entry's
                        ' Height from dtIndex, so slot 7 sits directly below slot 6.
                        Friend_Index_006_Form.Friend_Index_006_Control()
                    End If
                ' Slot 7 takes entry Start_Entry + 6 and shares the common left edge.
                Case 7
                    ' Example: Start_Entry 1 gives slot 7 entry 7 at dtIndex(6), and Start_Entry
                    ' 41 gives it entry 47 at dtIndex(46).
                    Friend_Module_Table.dtIndex_Form_007_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_007_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_007_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    ' Example: Mode "T" with Status "A" shows slot 7 at its stored sizes. Mode "T"
                    ' with Status "Z" shows it at the defaults. Any other Mode calls the control
                    ' routine.
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_007_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_007_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_007_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_007_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_007_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_007_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_007_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_007_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_007_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_007_Form.Friend_Index_007_Control()
                    End If
                ' Slot 8 takes entry Start_Entry + 7. Its top is the sum of the seven heights
                ' above it, added to the menu top.
                Case 8
                    ' Example: Start_Entry 11 stores 18 here and reads dtIndex(17). Its button
                    ' went to dtButton_Index(7).
                    Friend_Module_Table.dtIndex_Form_008_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: seven entries 20, 20, 30, 30, 40, 40 and 20 high under menu top 0
                    ' put slot 8 at 200.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_008_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_008_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_008_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_008_Form.Friend_Index_008_Control()
                    End If
                ' Slot 9 takes entry Start_Entry + 8, with the same steps as slot 1.
                Case 9
                    ' Select_Entry advances by its own + 1 on each pass, not from the loop
                    ' counter. If a called routine changes the counter, slot 9 can receive an
                    ' entry other than Start_Entry + 8.
                    Friend_Module_Table.dtIndex_Form_009_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: menu top 80 with eight entries 30 high puts slot 9 at 80 + 240 =
                    ' 320.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_009_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_009_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_009_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_009_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_009_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_009_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_009_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_009_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_009_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' As for every slot, Show runs only after the size defaults, so for status
                        ' "N" or "Z" the table already holds them when Show is called.
                        Friend_Index_009_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_009_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' Control for slot 9 runs after slots 1 to 8 were handled in this call,
                        ' with dtIndex_Form_Top already advanced past their heights.
                        Friend_Index_009_Form.Friend_Index_009_Control()
                    End If
                ' Slot 10 takes entry Start_Entry + 9. For a page starting at entry 1, this is
                ' entry 10, read from dtIndex(9).
                Case 10
                    ' Example: a page with Start_Entry 21 and Use_Entry 10 ends at this slot with
                    ' entry 30. Slots 11 to 40 are not touched on that open.
                    Friend_Module_Table.dtIndex_Form_010_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: menu top 100 and nine entries alternating 30 and 20, starting with
                    ' 30, put slot 10 at 100 + 5 × 30 + 4 × 20 = 330.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_010_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_010_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_010_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_010_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_010_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_010_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_010_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_010_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_010_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' For a page with Use_Entry 10 this is the last slot. The stacking step
                        ' still advances the Top once more after it, though no later slot reads
                        ' that value on that open.
                        Friend_Index_010_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_010_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_010_Form.Friend_Index_010_Control()
                    End If
                ' Slot 11 takes entry Start_Entry + 10, with the same steps as slot 1.
                Case 11
                    ' Example: Start_Entry 1 stores 11 here, and the button for this pass sits at
                    ' dtButton_Index(10).
                    Friend_Module_Table.dtIndex_Form_011_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_011_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_011_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    ' The Mode test indexes through the slot field just stored, which equals
                    ' Select_Entry, so both give the same record.
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_011_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_011_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_011_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_011_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_011_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_011_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_011_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_011_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_011_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_011_Form.Friend_Index_011_Control()
                    End If
                ' Slot 12 takes entry Start_Entry + 11. The position is written before the Mode
                ' check, on both paths.
                Case 12
                    ' Example: Start_Entry 51 stores 62 here and writes Top and Left to
                    ' dtIndex(61).
                    Friend_Module_Table.dtIndex_Form_012_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: eleven entries 18 high under menu top 40 place slot 12 at 40 + 198
                    ' = 238.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_012_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_012_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_012_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_012_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_012_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_012_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_012_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_012_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_012_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_012_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_012_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_012_Form.Friend_Index_012_Control()
                    End If
                ' Slot 13 takes entry Start_Entry + 12, with the same steps as slot 1.
                Case 13
                    ' Example: Start_Entry 8 stores 20 here, read from dtIndex(19), with its
                    ' button in dtButton_Index(12).
                    Friend_Module_Table.dtIndex_Form_013_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: twelve entries 25 high under menu top 0 place slot 13 at 300.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_013_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_013_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_013_Entry - 1).Mode = "T" Then
                        ' Example: Mode "T" with Status "N" gives slot 13 the dtIndex_Not_Use
                        ' sizes before Show. Mode "T" with Status "R" keeps the stored sizes.
                        Friend_Module_Table.dtIndex_Form_013_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_013_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_013_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_013_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_013_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_013_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_013_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_013_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_013_Form.Friend_Index_013_Control()
                    End If
                ' Slot 14 takes entry Start_Entry + 13. Its slot mode is set before Show or the
                ' control call.
                Case 14
                    ' Example: Start_Entry 27 stores 40 here and reads dtIndex(39).
                    Friend_Module_Table.dtIndex_Form_014_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' After this line nothing in the pass writes Top for this entry again, though
                    ' Height may still change before the stacking step reads it.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_014_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_014_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_014_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_014_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_014_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_014_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_014_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_014_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_014_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_014_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_014_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_014_Form.Friend_Index_014_Control()
                    End If
                ' Slot 15 takes entry Start_Entry + 14, with the same steps as slot 1.
                Case 15
                    ' Example: Start_Entry 101 stores 115 here, so Top and Left go to
                    ' dtIndex(114).
                    Friend_Module_Table.dtIndex_Form_015_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: fourteen entries 22 high under menu top 10 place slot 15 at 10 +
                    ' 308 = 318.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_015_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_015_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_015_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_015_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_015_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_015_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_015_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_015_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_015_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' With status "Z", the stacking step after Show moves slot 16 by the
                        ' default height, not by the height stored before this pass.
                        Friend_Index_015_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_015_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_015_Form.Friend_Index_015_Control()
                    End If
                ' Slot 16 takes entry Start_Entry + 15. Example: with every height 30 and menu top
                ' 100, its top is 100 + 15 × 30 = 550.
                Case 16
                    ' Example: Start_Entry 5 stores 20 here, and its button went to
                    ' dtButton_Index(15).
                    Friend_Module_Table.dtIndex_Form_016_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_016_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_016_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_016_Entry - 1).Mode = "T" Then
                        ' dtIndex_Form_016_Mode ends up holding the same value on both paths, so
                        ' after this Case it does not show which path ran.
                        Friend_Module_Table.dtIndex_Form_016_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_016_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_016_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_016_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_016_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_016_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_016_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_016_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_016_Form.Friend_Index_016_Control()
                    End If
                ' Slot 17 takes entry Start_Entry + 16, with the same steps as slot 1.
                Case 17
                    ' Example: Start_Entry 31 stores 47 here and reads dtIndex(46).
                    Friend_Module_Table.dtIndex_Form_017_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: sixteen entries, eight 30 high and eight 20 high, under menu top 0
                    ' put slot 17 at 400.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_017_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_017_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_017_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_017_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_017_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_017_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_017_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_017_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_017_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' Slot 17 shares Left with every other slot, so only Top and the stored
                        ' sizes set its placement apart from slot 16.
                        Friend_Index_017_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_017_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_017_Form.Friend_Index_017_Control()
                    End If
                ' Slot 18 takes entry Start_Entry + 17. The default sizes apply only on the Show
                ' path.
                Case 18
                    ' Example: Start_Entry 3 stores 20 here, and the next lines write dtIndex(19).
                    Friend_Module_Table.dtIndex_Form_018_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: menu top 100 with seventeen entries 10 high puts slot 18 at 270.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_018_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_018_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_018_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_018_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_018_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_018_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_018_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_018_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_018_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_018_Form.Show()
                    Else
                        ' On this path slot 18's sizes come from the copy-back alone, so the
                        ' stacking step adds whatever Height dtIndex_Param carried back.
                        Friend_Module_Table.dtIndex_Form_018_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_018_Form.Friend_Index_018_Control()
                    End If
                ' Slot 19 takes entry Start_Entry + 18, with the same steps as slot 1.
                Case 19
                    ' Example: Start_Entry 22 stores 40 here, read at dtIndex(39), with its button
                    ' at dtButton_Index(18).
                    Friend_Module_Table.dtIndex_Form_019_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: eighteen entries 15 high under menu top 30 place slot 19 at 30 +
                    ' 270 = 300.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_019_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_019_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_019_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_019_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_019_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_019_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_019_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_019_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_019_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_019_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_019_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_019_Form.Friend_Index_019_Control()
                    End If
                ' Slot 20 takes entry Start_Entry + 19. For a page starting at entry 21, this is
                ' entry 40, read from dtIndex(39).
                Case 20
                    ' This field holds a 1-based entry number. Each use below subtracts 1 from it,
                    ' never from the slot number.
                    Friend_Module_Table.dtIndex_Form_020_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: nineteen entries 24 high under menu top 20 place slot 20 at 20 +
                    ' 456 = 476.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_020_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_020_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' A page with Use_Entry 20 ends after this slot's stacking step. Slots 21
                        ' to 40 keep what an earlier open set.
                        Friend_Index_020_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_020_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_020_Form.Friend_Index_020_Control()
                    End If
                ' Slot 21 takes entry Start_Entry + 20, with the same steps as slot 1.
                Case 21
                    ' Example: Start_Entry 1 stores 21 here and reads dtIndex(20), and the button
                    ' sits at dtButton_Index(20).
                    Friend_Module_Table.dtIndex_Form_021_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: twenty entries 12 high under menu top 60 place slot 21 at 60 + 240
                    ' = 300.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_021_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_021_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    ' Example: an entry with Mode "T" and Status "N" is shown at the default
                    ' sizes. The same entry with any other Mode is controlled at its stored sizes.
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_021_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_021_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_021_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_021_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_021_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_021_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_021_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_021_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_021_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_021_Form.Friend_Index_021_Control()
                    End If
                ' Slot 22 takes entry Start_Entry + 21. Its top depends on the heights of all 21
                ' entries before it.
                Case 22
                    ' Example: Start_Entry 19 stores 40 here, so Top and Left go to dtIndex(39).
                    Friend_Module_Table.dtIndex_Form_022_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: twenty-one entries, ten 40 high and eleven 20 high, under menu top
                    ' 0 place slot 22 at 620.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_022_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_022_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_022_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_022_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_022_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_022_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_022_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_022_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_022_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_022_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_022_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_022_Form.Friend_Index_022_Control()
                    End If
                ' Slot 23 takes entry Start_Entry + 22, with the same steps as slot 1.
                Case 23
                    ' Example: Start_Entry 78 stores 100 here, read at dtIndex(99).
                    Friend_Module_Table.dtIndex_Form_023_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: menu top 0 with twenty-two entries 25 high puts slot 23 at 550.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_023_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_023_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_023_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_023_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_023_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_023_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_023_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_023_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_023_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_023_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_023_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' The control routine runs with dtIndex already holding this entry's new
                        ' Top and Left.
                        Friend_Index_023_Form.Friend_Index_023_Control()
                    End If
                ' Slot 24 takes entry Start_Entry + 23. Its button goes to dtButton_Index(23).
                Case 24
                    ' Example: Start_Entry 1 stores 24 here, and Top and Left go to dtIndex(23).
                    Friend_Module_Table.dtIndex_Form_024_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: twenty-three entries 20 high under menu top 40 place slot 24 at 40
                    ' + 460 = 500.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_024_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_024_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_024_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_024_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_024_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_024_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_024_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_024_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_024_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_024_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_024_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_024_Form.Friend_Index_024_Control()
                    End If
                ' Slot 25 takes entry Start_Entry + 24, with the same steps as slot 1.
                Case 25
                    ' Example: Start_Entry 16 stores 40 here and reads dtIndex(39). Its button is
                    ' dtButton_Index(24).
                    Friend_Module_Table.dtIndex_Form_025_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: twenty-four entries 30 high under menu top 0 place slot 25 at 720.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_025_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_025_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_025_Entry - 1).Mode = "T" Then
                        ' Both branches set the slot mode from the same shared request value, so
                        ' this slot's mode never depends on the entry's Status.
                        Friend_Module_Table.dtIndex_Form_025_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_025_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_025_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_025_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_025_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_025_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_025_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_025_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_025_Form.Friend_Index_025_Control()
                    End If
                ' Slot 26 takes entry Start_Entry + 25. Mode "T" shows the form; other modes call
                ' its control routine.
                Case 26
                    ' Example: Start_Entry 15 stores 40 here, so the next lines write dtIndex(39).
                    Friend_Module_Table.dtIndex_Form_026_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: twenty-five entries 16 high under menu top 100 place slot 26 at 100
                    ' + 400 = 500.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_026_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_026_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_026_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_026_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_026_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_026_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_026_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_026_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            ' Example: a stored Height of 50 reset to a default of 20 shifts slots
                            ' 27 onward up by 30.
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_026_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_026_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_026_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_026_Form.Friend_Index_026_Control()
                    End If
                ' Slot 27 takes entry Start_Entry + 26, with the same steps as slot 1.
                Case 27
                    ' Example: Start_Entry 4 stores 30 here and reads dtIndex(29).
                    Friend_Module_Table.dtIndex_Form_027_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: twenty-six entries 10 high under menu top 20 place slot 27 at 280.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_027_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_027_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_027_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_027_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_027_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_027_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_027_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_027_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_027_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_027_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_027_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        ' The control routine follows the position writes. An entry that stays on
                        ' the control path therefore still has its Top and Left moved to this
                        ' open's column.
                        Friend_Index_027_Form.Friend_Index_027_Control()
                    End If
                ' Slot 28 takes entry Start_Entry + 27. Status "N" or "Z" on the Show path resets
                ' it to the default sizes.
                Case 28
                    ' Example: Start_Entry 13 stores 40 here, and its button went to
                    ' dtButton_Index(27).
                    Friend_Module_Table.dtIndex_Form_028_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: twenty-seven entries 20 high under menu top 60 place slot 28 at 60
                    ' + 540 = 600.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_028_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_028_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_028_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_028_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_028_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_028_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_028_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_028_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_028_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_028_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_028_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_028_Form.Friend_Index_028_Control()
                    End If
                ' Slot 29 takes entry Start_Entry + 28, with the same steps as slot 1.
                Case 29
                    ' Example: Start_Entry 2 stores 30 here and reads dtIndex(29).
                    Friend_Module_Table.dtIndex_Form_029_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: twenty-eight entries 15 high under menu top 0 place slot 29 at 420.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_029_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_029_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_029_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_029_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_029_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_029_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_029_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_029_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_029_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' For a page with Use_Entry 29 this is the last slot reached. Slot 30
                        ' keeps its earlier entry number.
                        Friend_Index_029_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_029_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_029_Form.Friend_Index_029_Control()
                    End If
                ' Slot 30 takes entry Start_Entry + 29. Its button goes to dtButton_Index(29).
                Case 30
                    ' Example: Start_Entry 11 stores 40 here, so Top and Left go to dtIndex(39).
                    Friend_Module_Table.dtIndex_Form_030_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: twenty-nine entries 20 high under menu top 20 place slot 30 at 20 +
                    ' 580 = 600.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_030_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_030_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_030_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_030_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_030_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_030_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_030_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_030_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_030_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_030_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_030_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_030_Form.Friend_Index_030_Control()
                    End If
                ' Slot 31 takes entry Start_Entry + 30, with the same steps as slot 1.
                Case 31
                    ' Example: Start_Entry 70 stores 100 here and reads dtIndex(99).
                    Friend_Module_Table.dtIndex_Form_031_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: thirty entries 14 high under menu top 80 place slot 31 at 80 + 420
                    ' = 500.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_031_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_031_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_031_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_031_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_031_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_031_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_031_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_031_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_031_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_031_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_031_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_031_Form.Friend_Index_031_Control()
                    End If
                ' Slot 32 takes entry Start_Entry + 31. Its top is the menu top plus the heights
                ' of the 31 entries before it.
                Case 32
                    ' Example: Start_Entry 1 stores 32 here, and its button sits at
                    ' dtButton_Index(31).
                    Friend_Module_Table.dtIndex_Form_032_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_032_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_032_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_032_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_032_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_032_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_032_Entry - 1).Status = "Z"c Then
                            ' The reset again comes from dtIndex_Not_Use, so slot 32 and slot 1
                            ' get the same default sizes when both have status "N" or "Z".
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_032_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_032_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_032_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_032_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_032_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_032_Form.Friend_Index_032_Control()
                    End If
                ' Slot 33 takes entry Start_Entry + 32, with the same steps as slot 1.
                Case 33
                    ' Example: Start_Entry 8 stores 40 here and reads dtIndex(39).
                    Friend_Module_Table.dtIndex_Form_033_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: thirty-two entries 10 high under menu top 30 place slot 33 at 350.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_033_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_033_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_033_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_033_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_033_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_033_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_033_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_033_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_033_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_033_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_033_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_033_Form.Friend_Index_033_Control()
                    End If
                ' Slot 34 takes entry Start_Entry + 33. The position is written before the Mode
                ' check, on both paths.
                Case 34
                    ' Example: Start_Entry 67 stores 100 here, so the next lines write
                    ' dtIndex(99).
                    Friend_Module_Table.dtIndex_Form_034_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: thirty-three entries 20 high under menu top 0 place slot 34 at 660.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_034_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_034_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_034_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_034_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_034_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_034_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_034_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_034_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_034_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_034_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_034_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_034_Form.Friend_Index_034_Control()
                    End If
                ' Slot 35 takes entry Start_Entry + 34, with the same steps as slot 1.
                Case 35
                    ' Example: Start_Entry 6 stores 40 here, and its button went to
                    ' dtButton_Index(34).
                    Friend_Module_Table.dtIndex_Form_035_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: thirty-four entries 15 high under menu top 90 place slot 35 at 90 +
                    ' 510 = 600.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_035_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_035_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_035_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_035_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_035_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_035_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_035_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_035_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_035_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_035_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_035_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_035_Form.Friend_Index_035_Control()
                    End If
                ' Slot 36 takes entry Start_Entry + 35. Its slot mode is set before Show or the
                ' control call.
                Case 36
                    ' Example: Start_Entry 1 stores 36 here and reads dtIndex(35).
                    Friend_Module_Table.dtIndex_Form_036_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: thirty-five entries 12 high under menu top 80 place slot 36 at 80 +
                    ' 420 = 500.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_036_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_036_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_036_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_036_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_036_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_036_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_036_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_036_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_036_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' Show for slot 36 runs after slots 1 to 35 have been shown or controlled
                        ' in this same call, so the forms are reached from top to bottom.
                        Friend_Index_036_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_036_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_036_Form.Friend_Index_036_Control()
                    End If
                ' Slot 37 takes entry Start_Entry + 36, with the same steps as slot 1.
                Case 37
                    ' Example: Start_Entry 4 stores 40 here, so Top and Left go to dtIndex(39).
                    Friend_Module_Table.dtIndex_Form_037_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: thirty-six entries 25 high under menu top 0 place slot 37 at 900.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_037_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_037_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_037_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_037_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_037_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_037_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_037_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_037_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_037_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_037_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_037_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_037_Form.Friend_Index_037_Control()
                    End If
                ' Slot 38 takes entry Start_Entry + 37. The default sizes apply only on the Show
                ' path.
                Case 38
                    ' Example: Start_Entry 63 stores 100 here and reads dtIndex(99).
                    Friend_Module_Table.dtIndex_Form_038_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: thirty-seven entries 20 high under menu top 60 place slot 38 at 60
                    ' + 740 = 800.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_038_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_038_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_038_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_038_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_038_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_038_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_038_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_038_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_038_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_038_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_038_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_038_Form.Friend_Index_038_Control()
                    End If
                ' Slot 39 takes entry Start_Entry + 38, with the same steps as slot 1.
                Case 39
                    ' Example: Start_Entry 2 stores 40 here, and its button went to
                    ' dtButton_Index(38).
                    Friend_Module_Table.dtIndex_Form_039_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: thirty-eight entries 10 high under menu top 20 place slot 39 at
                    ' 400.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_039_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_039_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_039_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_039_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_039_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_039_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_039_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_039_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_039_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        Friend_Index_039_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_039_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_039_Form.Friend_Index_039_Control()
                    End If
                ' Slot 40 is the last slot and takes entry Start_Entry + 39. A page with Use_Entry
                ' above 40 still has its later entries edited and stacked, but none of them gets a
                ' form.
                Case 40
                    ' Example: Start_Entry 61 stores 100 here and reads dtIndex(99). Its button
                    ' went to dtButton_Index(39).
                    Friend_Module_Table.dtIndex_Form_040_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry
                    ' Example: thirty-nine entries 20 high under menu top 0 place slot 40 at 780.
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_040_Entry - 1).Top = Friend_Module_Table.dtIndex_Form_Top
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_040_Entry - 1).Left = Friend_Module_Table.dfIndex_Form_Left
                    If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_040_Entry - 1).Mode = "T" Then
                        Friend_Module_Table.dtIndex_Form_040_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_040_Entry - 1).Status = "N"c _
                       OrElse Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_040_Entry - 1).Status = "Z"c Then
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_040_Entry - 1).Button_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_040_Entry - 1).Width = Friend_Module_Table.dtIndex_Not_Use.Index_Width
                            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_040_Entry - 1).Height = Friend_Module_Table.dtIndex_Not_Use.Index_Height
                        End If
                        ' After slot 40, the stacking step still advances dtIndex_Form_Top by this
                        ' entry's height.
                        Friend_Index_040_Form.Show()
                    Else
                        Friend_Module_Table.dtIndex_Form_040_Mode = Friend_Module_Table.dtMenu_Form_Control_Reqest
                        Friend_Index_040_Form.Friend_Index_040_Control()
                    End If
            End Select
            ' Moves the next tab down by this entry's height, read after the Case block. An entry
            ' just reset to the dtIndex_Not_Use sizes is therefore stacked by the default height.
            ' Example: menu top 100 and entry heights 40 and 30 give tops of 100, 140 and 170 for
            ' the first three tabs. This step runs on every pass, including passes above 40 that
            ' place no form.
            Friend_Module_Table.dtIndex_Form_Top = Friend_Module_Table.dtIndex_Form_Top + Friend_Module_Table.dtIndex(Friend_Module_Table.dtMenu_Index_Select_Entry - 1).Height
            ' Keeps the table entry in step with the loop position, so slot K always shows entry
            ' Start_Entry + K - 1.
            Friend_Module_Table.dtMenu_Index_Select_Entry = Friend_Module_Table.dtMenu_Index_Select_Entry + 1
        Next Friend_Module_Table.dtMenu_Index_Loop_Entry
    End Sub

End Class
