Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out one column of index windows to the right of this screen, one window per pass of the
    ''' loop, taking consecutive dtIndex records from dtMente_Index_Start_Entry onward. Each pass
    ''' refreshes the caption of the matching button, writes the record's Top and Left, and stores
    ''' the entry and the request mode in that slot's fields. It then either calls Show or calls the
    ''' slot form's own control routine. The inputs come from fields rather than parameters, so
    ''' dtMente_Index_Start_Entry, dtMente_Page_Proc_Entry, dtMente_Index_Make_Entry and
    ''' dtMente_Form_Control_Reqest must be set before this is called.
    ''' </summary>
    Private Sub Friend_Mente_Index_Form_Open()

        '//  INDEX LIST
        dtMente_Form_Index_Entey = dtMente_Index_Start_Entry                             '// Mente INDEX FORM ENTRY
        ' Me.Left + Me.Width is the right edge of this screen, so every window in the column
        ' starts flush against it. For example, Left 200 and Width 400 give 600. The value is
        ' taken once and never changed in the loop, so all windows share one left edge. This
        ' method does not follow later moves or resizes of the screen.
        dtMente_Form_Index_Left = Me.Left + Me.Width                        '// Mente INDEX LOCATION LEFT
        ' The column starts level with the top of the page record being processed.
        ' dtMente_Page_Proc_Entry is 1-based, hence the minus one. A value of 0 would index -1 and
        ' end in an out-of-range exception.
        dtMente_Form_Index_Top = dtPage(dtMente_Page_Proc_Entry - 1).Top  '// Mente INDEX LOCATION TOP
        ' There is one pass per window in the column. When dtMente_Index_Make_Entry is 0 or
        ' negative, the body never runs and nothing is placed or opened. Only passes 1 to 40 have
        ' a matching Case. A higher count still edits the caption and advances the position and
        ' the entry, but opens no window for those passes.
        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Make_Entry

            '//	BUTTON INDEX
            dtIndex_Param = dtIndex(dtMente_Form_Index_Entey - 1)
            ' The caption routine is called without arguments. The current record is handed over
            ' in dtIndex_Param on the line above, and the results are collected from dtButton_Edit
            ' and dtIndex_Param on the two lines below. These lines must stay in this order, with
            ' nothing in between that writes those shared fields.
            Call Friend_Module_Index_Button.Friend_Module_Index_Sub_Button_Text_Edit()                                      '// Mente BUTTON TEXT EDIT
            ' Buttons are numbered by position in the column, not by record. The button slot is
            ' the pass number minus one, while the record slot is the entry minus one. With a
            ' start entry of 5, the first pass fills button slot 0 from record slot 4, and the
            ' second fills button slot 1 from record slot 5.
            dtButton_Index(dtMente_Index_Loop_Entry - 1) = dtButton_Edit
            ' Whatever dtIndex_Param holds after the caption routine is written back over the
            ' record. Any change the routine made to it is therefore already in the record when
            ' Top, Left and Mode are handled below.
            dtIndex(dtMente_Form_Index_Entey - 1) = dtIndex_Param

            '//	FORM INDEX
            Select Case dtMente_Index_Loop_Entry

            ' Each Case ties one fixed window and its numbered fields to one position in the
            ' column: Case 1 is the top window, Case 2 the one below it, and so on up to Case 40.
            ' Every Case runs the same steps with its own fields and form, so a change to one Case
            ' has to be repeated in all forty to keep the slots alike.
            Case 1
                ' The slot remembers which record it shows. This is the 1-based entry number, not
                ' the array slot, so code that indexes dtIndex with it has to subtract one, as the
                ' lines below do.
                dtIndex_Form_001_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 001 ENTRY
                ' Top and Left are written into the record before Show or the control routine
                ' runs, so anything those calls read from the record already holds the new place.
                ' Top here is the running value, which grows by each placed record's height.
                dtIndex(dtIndex_Form_001_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 001 LOCATION
                dtIndex(dtIndex_Form_001_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 001 LOCATION
                ' The request mode is copied into this slot's field before the window call, so it
                ' is already set when Show or the control routine runs.
                dtIndex_Form_001_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 001 MODE
                ' The branch reads the Mode of the record itself, not the slot mode stored on the
                ' line above. Only an exact "T" takes the Show path. Under the default binary
                ' comparison, a lower-case "t", " T", any other text, an empty string and Nothing
                ' all go to the control routine.
                If dtIndex(dtIndex_Form_001_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    ' Calling Show on a form that is already visible does not open a second
                    ' window.
                    Friend_Index_001_Form.Show()                                                            '// Mente FORM TOP 001 
                Else '//▽▽ "" = 一般のFORM 
                    ' Any Mode other than "T" calls the slot form's own routine instead of Show.
                    ' This method does not call Show on that path itself.
                    Friend_Index_001_Form.Friend_Index_001_Control()                                        '// Mente FORM TOP 001
                End If

            ' The second window starts at the first window's Top plus the height of the first
            ' window's record. For example, a first Top of 100 and a height of 240 put this window
            ' at 340.
            Case 2
                dtIndex_Form_002_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 002 ENTRY
                dtIndex(dtIndex_Form_002_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 002 LOCATION
                dtIndex(dtIndex_Form_002_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 002 LOCATION
                dtIndex_Form_002_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 002 MODE
                If dtIndex(dtIndex_Form_002_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_002_Form.Show()                                                            '// Mente FORM TOP 002 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_002_Form.Friend_Index_002_Control()                                        '// Mente FORM TOP 002
                End If

            Case 3
                dtIndex_Form_003_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 003 ENTRY
                dtIndex(dtIndex_Form_003_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 003 LOCATION
                dtIndex(dtIndex_Form_003_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 003 LOCATION
                dtIndex_Form_003_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 003 MODE
                If dtIndex(dtIndex_Form_003_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_003_Form.Show()                                                            '// Mente FORM TOP 003 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_003_Form.Friend_Index_003_Control()                                        '// Mente FORM TOP 003
                End If

            Case 4
                dtIndex_Form_004_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 004 ENTRY
                dtIndex(dtIndex_Form_004_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 004 LOCATION
                dtIndex(dtIndex_Form_004_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 004 LOCATION
                dtIndex_Form_004_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 004 MODE
                If dtIndex(dtIndex_Form_004_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_004_Form.Show()                                                            '// Mente FORM TOP 004 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_004_Form.Friend_Index_004_Control()                                        '// Mente FORM TOP 004
                End If

            Case 5
                dtIndex_Form_005_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 005 ENTRY
                dtIndex(dtIndex_Form_005_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 005 LOCATION
                dtIndex(dtIndex_Form_005_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 005 LOCATION
                dtIndex_Form_005_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 005 MODE
                If dtIndex(dtIndex_Form_005_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_005_Form.Show()                                                            '// Mente FORM TOP 005 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_005_Form.Friend_Index_005_Control()                                        '// Mente FORM TOP 005
                End If

            Case 6
                dtIndex_Form_006_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 006 ENTRY
                dtIndex(dtIndex_Form_006_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 006 LOCATION
                dtIndex(dtIndex_Form_006_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 006 LOCATION
                dtIndex_Form_006_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 006 MODE
                If dtIndex(dtIndex_Form_006_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_006_Form.Show()                                                            '// Mente FORM TOP 006 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_006_Form.Friend_Index_006_Control()                                        '// Mente FORM TOP 006
                End If

            Case 7
                dtIndex_Form_007_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 007 ENTRY
                dtIndex(dtIndex_Form_007_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 007 LOCATION
                dtIndex(dtIndex_Form_007_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 007 LOCATION
                dtIndex_Form_007_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 007 MODE
                If dtIndex(dtIndex_Form_007_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_007_Form.Show()                                                            '// Mente FORM TOP 007 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_007_Form.Friend_Index_007_Control()                                        '// Mente FORM TOP 007
                End If

            Case 8
                dtIndex_Form_008_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 008 ENTRY
                dtIndex(dtIndex_Form_008_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 008 LOCATION
                dtIndex(dtIndex_Form_008_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 008 LOCATION
                dtIndex_Form_008_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 008 MODE
                If dtIndex(dtIndex_Form_008_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_008_Form.Show()                                                            '// Mente FORM TOP 008 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_008_Form.Friend_Index_008_Control()                                        '// Mente FORM TOP 008
                End If

            Case 9
                dtIndex_Form_009_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 009 ENTRY
                dtIndex(dtIndex_Form_009_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 009 LOCATION
                dtIndex(dtIndex_Form_009_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 009 LOCATION
                dtIndex_Form_009_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 009 MODE
                If dtIndex(dtIndex_Form_009_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_009_Form.Show()                                                            '// Mente FORM TOP 009 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_009_Form.Friend_Index_009_Control()                                        '// Mente FORM TOP 009
                End If

            Case 10
                dtIndex_Form_010_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 010 ENTRY
                dtIndex(dtIndex_Form_010_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 010 LOCATION
                dtIndex(dtIndex_Form_010_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 010 LOCATION
                dtIndex_Form_010_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 010 MODE
                If dtIndex(dtIndex_Form_010_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_010_Form.Show()                                                            '// Mente FORM TOP 010 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_010_Form.Friend_Index_010_Control()                                        '// Mente FORM TOP 010
                End If

            Case 11
                dtIndex_Form_011_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 011 ENTRY
                dtIndex(dtIndex_Form_011_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 011 LOCATION
                dtIndex(dtIndex_Form_011_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 011 LOCATION
                dtIndex_Form_011_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 011 MODE
                If dtIndex(dtIndex_Form_011_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_011_Form.Show()                                                            '// Mente FORM TOP 011 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_011_Form.Friend_Index_011_Control()                                        '// Mente FORM TOP 011
                End If

            Case 12
                dtIndex_Form_012_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 012 ENTRY
                dtIndex(dtIndex_Form_012_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 012 LOCATION
                dtIndex(dtIndex_Form_012_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 012 LOCATION
                dtIndex_Form_012_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 012 MODE
                If dtIndex(dtIndex_Form_012_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_012_Form.Show()                                                            '// Mente FORM TOP 012 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_012_Form.Friend_Index_012_Control()                                        '// Mente FORM TOP 012
                End If

            Case 13
                dtIndex_Form_013_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 013 ENTRY
                dtIndex(dtIndex_Form_013_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 013 LOCATION
                dtIndex(dtIndex_Form_013_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 013 LOCATION
                dtIndex_Form_013_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 013 MODE
                If dtIndex(dtIndex_Form_013_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_013_Form.Show()                                                            '// Mente FORM TOP 013 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_013_Form.Friend_Index_013_Control()                                        '// Mente FORM TOP 013
                End If

            Case 14
                dtIndex_Form_014_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 014 ENTRY
                dtIndex(dtIndex_Form_014_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 014 LOCATION
                dtIndex(dtIndex_Form_014_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 014 LOCATION
                dtIndex_Form_014_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 014 MODE
                If dtIndex(dtIndex_Form_014_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_014_Form.Show()                                                            '// Mente FORM TOP 014 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_014_Form.Friend_Index_014_Control()                                        '// Mente FORM TOP 014
                End If

            Case 15
                dtIndex_Form_015_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 015 ENTRY
                dtIndex(dtIndex_Form_015_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 015 LOCATION
                dtIndex(dtIndex_Form_015_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 015 LOCATION
                dtIndex_Form_015_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 015 MODE
                If dtIndex(dtIndex_Form_015_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_015_Form.Show()                                                            '// Mente FORM TOP 015 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_015_Form.Friend_Index_015_Control()                                        '// Mente FORM TOP 015
                End If

            Case 16
                dtIndex_Form_016_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 016 ENTRY
                dtIndex(dtIndex_Form_016_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 016 LOCATION
                dtIndex(dtIndex_Form_016_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 016 LOCATION
                dtIndex_Form_016_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 016 MODE
                If dtIndex(dtIndex_Form_016_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_016_Form.Show()                                                            '// Mente FORM TOP 016 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_016_Form.Friend_Index_016_Control()                                        '// Mente FORM TOP 016
                End If

            Case 17
                dtIndex_Form_017_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 017 ENTRY
                dtIndex(dtIndex_Form_017_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 017 LOCATION
                dtIndex(dtIndex_Form_017_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 017 LOCATION
                dtIndex_Form_017_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 017 MODE
                If dtIndex(dtIndex_Form_017_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_017_Form.Show()                                                            '// Mente FORM TOP 017 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_017_Form.Friend_Index_017_Control()                                        '// Mente FORM TOP 017
                End If

            Case 18
                dtIndex_Form_018_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 018 ENTRY
                dtIndex(dtIndex_Form_018_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 018 LOCATION
                dtIndex(dtIndex_Form_018_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 018 LOCATION
                dtIndex_Form_018_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 018 MODE
                If dtIndex(dtIndex_Form_018_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_018_Form.Show()                                                            '// Mente FORM TOP 018 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_018_Form.Friend_Index_018_Control()                                        '// Mente FORM TOP 018
                End If

            Case 19
                dtIndex_Form_019_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 019 ENTRY
                dtIndex(dtIndex_Form_019_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 019 LOCATION
                dtIndex(dtIndex_Form_019_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 019 LOCATION
                dtIndex_Form_019_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 019 MODE
                If dtIndex(dtIndex_Form_019_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_019_Form.Show()                                                            '// Mente FORM TOP 019 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_019_Form.Friend_Index_019_Control()                                        '// Mente FORM TOP 019
                End If

            Case 20
                dtIndex_Form_020_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 020 ENTRY
                dtIndex(dtIndex_Form_020_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 020 LOCATION
                dtIndex(dtIndex_Form_020_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 020 LOCATION
                dtIndex_Form_020_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 020 MODE
                If dtIndex(dtIndex_Form_020_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_020_Form.Show()                                                            '// Mente FORM TOP 020 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_020_Form.Friend_Index_020_Control()                                        '// Mente FORM TOP 020
                End If

            Case 21
                dtIndex_Form_021_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 021 ENTRY
                dtIndex(dtIndex_Form_021_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 021 LOCATION
                dtIndex(dtIndex_Form_021_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 021 LOCATION
                dtIndex_Form_021_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 021 MODE
                If dtIndex(dtIndex_Form_021_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_021_Form.Show()                                                            '// Mente FORM TOP 021 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_021_Form.Friend_Index_021_Control()                                        '// Mente FORM TOP 021
                End If

            Case 22
                dtIndex_Form_022_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 022 ENTRY
                dtIndex(dtIndex_Form_022_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 022 LOCATION
                dtIndex(dtIndex_Form_022_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 022 LOCATION
                dtIndex_Form_022_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 022 MODE
                If dtIndex(dtIndex_Form_022_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_022_Form.Show()                                                            '// Mente FORM TOP 022 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_022_Form.Friend_Index_022_Control()                                        '// Mente FORM TOP 022
                End If

            Case 23
                dtIndex_Form_023_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 023 ENTRY
                dtIndex(dtIndex_Form_023_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 023 LOCATION
                dtIndex(dtIndex_Form_023_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 023 LOCATION
                dtIndex_Form_023_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 023 MODE
                If dtIndex(dtIndex_Form_023_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_023_Form.Show()                                                            '// Mente FORM TOP 023 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_023_Form.Friend_Index_023_Control()                                        '// Mente FORM TOP 023
                End If

            Case 24
                dtIndex_Form_024_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 024 ENTRY
                dtIndex(dtIndex_Form_024_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 024 LOCATION
                dtIndex(dtIndex_Form_024_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 024 LOCATION
                dtIndex_Form_024_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 024 MODE
                If dtIndex(dtIndex_Form_024_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_024_Form.Show()                                                            '// Mente FORM TOP 024 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_024_Form.Friend_Index_024_Control()                                        '// Mente FORM TOP 024
                End If

            Case 25
                dtIndex_Form_025_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 025 ENTRY
                dtIndex(dtIndex_Form_025_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 025 LOCATION
                dtIndex(dtIndex_Form_025_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 025 LOCATION
                dtIndex_Form_025_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 025 MODE
                If dtIndex(dtIndex_Form_025_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_025_Form.Show()                                                            '// Mente FORM TOP 025 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_025_Form.Friend_Index_025_Control()                                        '// Mente FORM TOP 025
                End If

            Case 26
                dtIndex_Form_026_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 026 ENTRY
                dtIndex(dtIndex_Form_026_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 026 LOCATION
                dtIndex(dtIndex_Form_026_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 026 LOCATION
                dtIndex_Form_026_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 026 MODE
                If dtIndex(dtIndex_Form_026_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_026_Form.Show()                                                            '// Mente FORM TOP 026 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_026_Form.Friend_Index_026_Control()                                        '// Mente FORM TOP 026
                End If

            Case 27
                dtIndex_Form_027_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 027 ENTRY
                dtIndex(dtIndex_Form_027_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 027 LOCATION
                dtIndex(dtIndex_Form_027_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 027 LOCATION
                dtIndex_Form_027_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 027 MODE
                If dtIndex(dtIndex_Form_027_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_027_Form.Show()                                                            '// Mente FORM TOP 027 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_027_Form.Friend_Index_027_Control()                                        '// Mente FORM TOP 027
                End If

            Case 28
                dtIndex_Form_028_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 028 ENTRY
                dtIndex(dtIndex_Form_028_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 028 LOCATION
                dtIndex(dtIndex_Form_028_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 028 LOCATION
                dtIndex_Form_028_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 028 MODE
                If dtIndex(dtIndex_Form_028_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_028_Form.Show()                                                            '// Mente FORM TOP 028 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_028_Form.Friend_Index_028_Control()                                        '// Mente FORM TOP 028
                End If

            Case 29
                dtIndex_Form_029_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 029 ENTRY
                dtIndex(dtIndex_Form_029_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 029 LOCATION
                dtIndex(dtIndex_Form_029_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 029 LOCATION
                dtIndex_Form_029_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 029 MODE
                If dtIndex(dtIndex_Form_029_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_029_Form.Show()                                                            '// Mente FORM TOP 029 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_029_Form.Friend_Index_029_Control()                                        '// Mente FORM TOP 029
                End If

            Case 30
                dtIndex_Form_030_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 030 ENTRY
                dtIndex(dtIndex_Form_030_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 030 LOCATION
                dtIndex(dtIndex_Form_030_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 030 LOCATION
                dtIndex_Form_030_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 030 MODE
                If dtIndex(dtIndex_Form_030_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_030_Form.Show()                                                            '// Mente FORM TOP 030 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_030_Form.Friend_Index_030_Control()                                        '// Mente FORM TOP 030
                End If

            Case 31
                dtIndex_Form_031_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 031 ENTRY
                dtIndex(dtIndex_Form_031_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 031 LOCATION
                dtIndex(dtIndex_Form_031_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 031 LOCATION
                dtIndex_Form_031_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 031 MODE
                If dtIndex(dtIndex_Form_031_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_031_Form.Show()                                                            '// Mente FORM TOP 031 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_031_Form.Friend_Index_031_Control()                                        '// Mente FORM TOP 031
                End If

            Case 32
                dtIndex_Form_032_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 032 ENTRY
                dtIndex(dtIndex_Form_032_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 032 LOCATION
                dtIndex(dtIndex_Form_032_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 032 LOCATION
                dtIndex_Form_032_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 032 MODE
                If dtIndex(dtIndex_Form_032_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_032_Form.Show()                                                            '// Mente FORM TOP 032 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_032_Form.Friend_Index_032_Control()                                        '// Mente FORM TOP 032
                End If

            Case 33
                dtIndex_Form_033_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 033 ENTRY
                dtIndex(dtIndex_Form_033_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 033 LOCATION
                dtIndex(dtIndex_Form_033_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 033 LOCATION
                dtIndex_Form_033_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 033 MODE
                If dtIndex(dtIndex_Form_033_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_033_Form.Show()                                                            '// Mente FORM TOP 033 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_033_Form.Friend_Index_033_Control()                                        '// Mente FORM TOP 033
                End If

            Case 34
                dtIndex_Form_034_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 034 ENTRY
                dtIndex(dtIndex_Form_034_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 034 LOCATION
                dtIndex(dtIndex_Form_034_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 034 LOCATION
                dtIndex_Form_034_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 034 MODE
                If dtIndex(dtIndex_Form_034_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_034_Form.Show()                                                            '// Mente FORM TOP 034 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_034_Form.Friend_Index_034_Control()                                        '// Mente FORM TOP 034
                End If

            Case 35
                dtIndex_Form_035_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 035 ENTRY
                dtIndex(dtIndex_Form_035_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 035 LOCATION
                dtIndex(dtIndex_Form_035_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 035 LOCATION
                dtIndex_Form_035_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 035 MODE
                If dtIndex(dtIndex_Form_035_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_035_Form.Show()                                                            '// Mente FORM TOP 035 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_035_Form.Friend_Index_035_Control()                                        '// Mente FORM TOP 035
                End If

            Case 36
                dtIndex_Form_036_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 036 ENTRY
                dtIndex(dtIndex_Form_036_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 036 LOCATION
                dtIndex(dtIndex_Form_036_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 036 LOCATION
                dtIndex_Form_036_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 036 MODE
                If dtIndex(dtIndex_Form_036_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_036_Form.Show()                                                            '// Mente FORM TOP 036 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_036_Form.Friend_Index_036_Control()                                        '// Mente FORM TOP 036
                End If

            Case 37
                dtIndex_Form_037_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 037 ENTRY
                dtIndex(dtIndex_Form_037_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 037 LOCATION
                dtIndex(dtIndex_Form_037_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 037 LOCATION
                dtIndex_Form_037_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 037 MODE
                If dtIndex(dtIndex_Form_037_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_037_Form.Show()                                                            '// Mente FORM TOP 037 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_037_Form.Friend_Index_037_Control()                                        '// Mente FORM TOP 037
                End If

            Case 38
                dtIndex_Form_038_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 038 ENTRY
                dtIndex(dtIndex_Form_038_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 038 LOCATION
                dtIndex(dtIndex_Form_038_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 038 LOCATION
                dtIndex_Form_038_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 038 MODE
                If dtIndex(dtIndex_Form_038_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_038_Form.Show()                                                            '// Mente FORM TOP 038 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_038_Form.Friend_Index_038_Control()                                        '// Mente FORM TOP 038
                End If

            Case 39
                dtIndex_Form_039_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 039 ENTRY
                dtIndex(dtIndex_Form_039_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 039 LOCATION
                dtIndex(dtIndex_Form_039_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 039 LOCATION
                dtIndex_Form_039_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 039 MODE
                If dtIndex(dtIndex_Form_039_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_039_Form.Show()                                                            '// Mente FORM TOP 039 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_039_Form.Friend_Index_039_Control()                                        '// Mente FORM TOP 039
                End If

            ' This is the last slot. Passes beyond 40 fall through the Select with no window, but
            ' the caption edit before it and the position and entry updates after End Select still
            ' run for them.
            Case 40
                dtIndex_Form_040_Entry = dtMente_Form_Index_Entey                                           '// Mente FORM TOP 040 ENTRY
                dtIndex(dtIndex_Form_040_Entry - 1).Top = dtMente_Form_Index_Top                            '// Mente FORM TOP 040 LOCATION
                dtIndex(dtIndex_Form_040_Entry - 1).Left = dtMente_Form_Index_Left                          '// Mente FORM TOP 040 LOCATION
                dtIndex_Form_040_Mode = dtMente_Form_Control_Reqest                                         '// Mente FORM TOP 040 MODE
                If dtIndex(dtIndex_Form_040_Entry - 1).Mode = "T" Then '//▽▽ "T" = ① 一般のFORM
                    Friend_Index_040_Form.Show()                                                            '// Mente FORM TOP 040 
                Else '//▽▽ "" = 一般のFORM 
                    Friend_Index_040_Form.Friend_Index_040_Control()                                        '// Mente FORM TOP 040
                End If
            End Select

            '//  INDEX LIST LOCATION
            dtMente_Form_Index_Top = dtMente_Form_Index_Top + dtIndex(dtMente_Form_Index_Entey - 1).Height
            ' The height added on the line above belongs to the record placed on this pass,
            ' because the entry moves on only here. Swapping the two lines would space each window
            ' by the next record's height instead of its own. The entry rises by one on every
            ' pass, so the column uses entries Start through Start plus count minus one, with none
            ' skipped. For example, a start entry of 5 and a count of 3 use entries 5, 6 and 7.
            dtMente_Form_Index_Entey += 1

        Next dtMente_Index_Loop_Entry

    End Sub

End Class
