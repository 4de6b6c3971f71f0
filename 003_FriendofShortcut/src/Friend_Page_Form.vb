''' <summary>
''' Pops up a page picker next to a calling form. It lists up to 15 pages from the shared dtPage
''' table in slot pairs: a header button showing the page number and index range, and a name button
''' showing the file name of the page's first dtIndex record. The chosen page goes back through
''' shared variables. Load reads the calling page, the call mode and the Menu/Mente mode from
''' globals, then preselects the page before or after the calling page. It slides a 15-page window
''' in steps of 5 until both pages are visible, then draws. Every redraw runs
''' Friend_Page_Button_Mode, Friend_Menu_up_down_Button_Mode and Friend_Menu_Page_Message_Mode in
''' that order. The Alt keys, the select routines and the scroll buttons change the window or the
''' preselection and redraw. A slot click, confirm or cancel stores the page's Start_Entry,
''' Ended_Entry and Use_Entry and closes the form. Hovering a control arms a timer that shows a help
''' message once the cursor stays still.
''' </summary>
Public Class Friend_Page_Form
    Dim ptPonit_Start As Point
    Dim ptPonit_Mouse As Point
    Dim ptPonit_X As Integer
    Dim ptPonit_Y As Integer

    Private Sub Friend_Page_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form opens 100 pixels above the calling form's top, at the same left edge; these
        ' values are only applied to Top and Left after the buttons are drawn.
        dtPage_Form_Top = dtPage_Call_Form_Top - 100
        dtPage_Form_Left = dtPage_Call_Form_Left

        ' Paints the default option colours first; Friend_Page_Button_Mode later replaces the back
        ' colour of every slot it fills.
        Call Friend_Page_Color_Make()
        ' The preselection starts as the calling page itself. The U and D initialisers below move
        ' it by one, and it stays at the calling page if the call mode is neither.
        dtPage_Return_Page_Entry = dtPage_Call_Form_Page_Entry
        ' Valid calling pages run from 1 to dtPage_Last_Entry. Outside that range, the message
        ' button's click is raised at once and loading stops.
        If Not (dtPage_Call_Form_Page_Entry > 0 And dtPage_Call_Form_Page_Entry <= dtPage_Last_Entry) Then
            Call Friend_Page_Msg_Button.PerformClick()
            Exit Sub
        End If

        ' The mode's last and max page entries must be set here, before the initialisers, because
        ' the window clamp and every later scroll limit read dtPage_Form_Page_Last_Entry. With a
        ' mode other than Menu or Mente, both keep whatever values they already held.
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                dtPage_Form_Page_Last_Entry = dtMenu_Page_Last_Entry
                dtPage_Form_Page_Max_Entry = dtMenu_Page_Max_Entry
            Case "Mente"
                dtPage_Form_Page_Last_Entry = dtMente_Page_Last_Entry
                dtPage_Form_Page_Max_Entry = dtMente_Page_Max_Entry
        End Select

        ' U preselects the page before the calling page and D the page after it. Each also places
        ' the 15-slot window so that both pages are visible.
        Select Case dtPage_Call_Mode
            Case "U"
                Call Friend_Page_UP_Mode_Initilaize()
            Case "D"
                Call Friend_Page_Down_Mode_Initilaize()
        End Select

        ' dtPage is zero-based and indexed by page number minus one, so page 4 is dtPage(3).
        ' Writing the three return values now means the shared results already describe the
        ' preselected page before the user presses anything.
        dtPage_Return_Index_Start_Entry = dtPage(dtPage_Return_Page_Entry - 1).Start_Entry
        dtPage_Return_Index_Ended_Entry = dtPage(dtPage_Return_Page_Entry - 1).Ended_Entry
        dtPage_Return_Index_Make_Entry = dtPage(dtPage_Return_Page_Entry - 1).Use_Entry

        ' Draw order matters. Friend_Page_Button_Mode fills the slot-to-page map, disables the
        ' scroll buttons and blanks the message. The scroll buttons are then judged from that map,
        ' and the message is written last.
        Call Friend_Page_Button_Mode()
        Call Friend_Menu_up_down_Button_Mode()
        Call Friend_Menu_Page_Message_Mode()

        Me.Top = dtPage_Form_Top
        Me.Left = dtPage_Form_Left

        ' ptPonit_Start keeps the form's final screen position. ptPonit_Mouse is 10 pixels below
        ' the form's top, and 10 pixels short of the message button's width to the right of the
        ' form's left edge.
        ptPonit_Start = New Point(Me.Left, Me.Top)
        ptPonit_Mouse = New Point(ptPonit_Start.X + Friend_Page_Msg_Button.Width - 10, ptPonit_Start.Y + 10)
        ' TopMost keeps the picker above other windows, including the calling form, while it is
        ' open.
        Me.TopMost = True
    End Sub

    '  フォームの色作成　
    Private Sub Friend_Page_Color_Make()

        ' The form gets the form colours, and every button, including all 15 header and name
        ' pairs, gets the menu button colours. The scroll handlers call this again before
        ' redrawing, because Friend_Page_Button_Mode recolours only the slots it fills.
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font

        '  Friend_Page_Form　端・上・下ボタン 
        Friend_Menu_Page_Cancel_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Page_Cancel_Button.ForeColor = dtOption_Color_Menu_Button_Font
        '  Friend_Page_Form　メッセージボタン 
        Friend_Page_Msg_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Msg_Button.ForeColor = dtOption_Color_Menu_Button_Font
        '  Friend_Page_Form　↑　↓ボタン
        Friend_Page_UP_Plas_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Page_UP_Plas_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_DOUN_Plas_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Page_DOUN_Plas_Button.ForeColor = dtOption_Color_Menu_Button_Font
        '  Friend_Menu_Page 頁名ボタンレベル 
        Friend_Page_HDR_Button_001.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_001.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_001.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_001.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_002.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_002.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_002.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_002.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_003.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_003.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_003.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_003.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_004.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_004.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_004.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_004.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_005.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_005.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_005.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_005.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_006.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_006.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_006.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_006.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_007.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_007.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_007.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_007.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_008.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_008.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_008.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_008.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_009.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_009.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_009.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_009.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_010.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_010.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_010.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_010.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_011.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_011.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_011.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_011.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_012.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_012.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_012.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_012.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_013.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_013.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_013.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_013.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_014.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_014.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_014.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_014.ForeColor = dtOption_Color_Menu_Button_Font

        Friend_Page_HDR_Button_015.BackColor = dtOption_Color_Menu_Button
        Friend_Page_HDR_Button_015.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Page_Name_Button_015.BackColor = dtOption_Color_Menu_Button
        Friend_Page_Name_Button_015.ForeColor = dtOption_Color_Menu_Button_Font

    End Sub

    ''' <summary>
    ''' Preselects the page before the calling page, or the calling page itself when it is page 1 or
    ''' lower. It then finds the first 15-page window, starting at 1 and stepping by 5, that holds
    ''' both pages. Example: calling page 18 gives return page 17. Window 1-15 holds neither, so the
    ''' window moves to 6-20, which holds both and is kept.
    ''' </summary>
    Private Sub Friend_Page_UP_Mode_Initilaize()
        Dim dtComp_Flag As Integer = 0

        If dtPage_Call_Form_Page_Entry <= 1 Then
            dtPage_Return_Page_Entry = dtPage_Call_Form_Page_Entry
        Else
            dtPage_Return_Page_Entry = dtPage_Call_Form_Page_Entry - 1
        End If

        ' Window starts are always 1 plus a multiple of 5 (1, 6, 11, ...), because every routine
        ' in this form either sets the start to 1 or moves it by exactly 5.
        dtPage_Form_Page_Start_Entry = 1
        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 14
        ' The end is clamped to the mode's last page before the search, so a 12-page list gives
        ' window 1-12.
        If dtPage_Form_Page_Ended_Entry >= dtPage_Form_Page_Last_Entry Then
            dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
        End If

        ' dtComp_Flag is never changed, so the loop ends only through Exit Do, once both the
        ' preselected page and the calling page lie inside the window.
        Do While dtComp_Flag = 0
            If dtPage_Form_Page_Start_Entry <= dtPage_Return_Page_Entry And dtPage_Form_Page_Ended_Entry >= dtPage_Return_Page_Entry And dtPage_Form_Page_Start_Entry <= dtPage_Call_Form_Page_Entry And dtPage_Form_Page_Ended_Entry >= dtPage_Call_Form_Page_Entry Then
                ' After a shift the end can pass the last page, so it is clamped again on the way
                ' out; the comparisons above use the unclamped end.
                If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
                    dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
                End If
                Exit Do
            End If
            ' Start and end move together, so the window keeps its 15-page width while searching.
            dtPage_Form_Page_Start_Entry += 5
            dtPage_Form_Page_Ended_Entry += 5
        Loop
    End Sub

    ''' <summary>
    ''' Preselects the page after the calling page, or the calling page itself when it is already
    ''' dtPage_Last_Entry. It then searches for a window as the U initialiser does. Example: calling
    ''' page 15 gives return page 16. Window 1-15 does not hold 16, so the window moves to 6-20.
    ''' </summary>
    Private Sub Friend_Page_Down_Mode_Initilaize()
        Dim dtComp_Flag As Integer = 0

        If dtPage_Call_Form_Page_Entry < dtPage_Last_Entry Then
            dtPage_Return_Page_Entry = dtPage_Call_Form_Page_Entry + 1
        Else
            dtPage_Return_Page_Entry = dtPage_Call_Form_Page_Entry
        End If

        dtPage_Form_Page_Start_Entry = 1
        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 14
        ' This first clamp uses dtPage_Last_Entry, while the clamp inside the loop uses the mode's
        ' dtPage_Form_Page_Last_Entry.
        If dtPage_Form_Page_Ended_Entry >= dtPage_Last_Entry Then
            dtPage_Form_Page_Ended_Entry = dtPage_Last_Entry
        End If

        ' As in the U initialiser, the loop exits only when both pages fit, and each miss moves
        ' the window 5 pages on.
        Do While dtComp_Flag = 0
            If dtPage_Form_Page_Start_Entry <= dtPage_Call_Form_Page_Entry And dtPage_Form_Page_Ended_Entry >= dtPage_Call_Form_Page_Entry And dtPage_Form_Page_Start_Entry <= dtPage_Return_Page_Entry And dtPage_Form_Page_Ended_Entry >= dtPage_Return_Page_Entry Then
                If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
                    dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
                End If
                Exit Do
            End If
            dtPage_Form_Page_Start_Entry += 5
            dtPage_Form_Page_Ended_Entry += 5
        Loop
    End Sub

    'ボタンモード
    Private Sub Friend_Page_Button_Mode()

        ' Redraws all 15 slots from the current window. Every pair, both scroll buttons and the
        ' message text are first reset to the unused state, disabled and out of the tab order.
        ' Each page of the window is then written into the next slot. Callers must run
        ' Friend_Menu_up_down_Button_Mode and Friend_Menu_Page_Message_Mode afterwards to restore
        ' what this reset clears.
        dtPage_Form_Button_Menu_Color = Color.Black
        Friend_Page_Msg_Button.Text = ""
        Friend_Page_UP_Plas_Button.Enabled = False
        Friend_Page_UP_Plas_Button.TabStop = False
        Friend_Page_DOUN_Plas_Button.Enabled = False
        Friend_Page_DOUN_Plas_Button.TabStop = False

        ' Slots that get no page keep this label and stay disabled, so they cannot be clicked.
        Friend_Page_HDR_Button_001.Text = "  未使用"
        Friend_Page_Name_Button_001.Text = ""
        Friend_Page_HDR_Button_001.Enabled = False
        Friend_Page_Name_Button_001.Enabled = False
        Friend_Page_HDR_Button_001.TabStop = False
        Friend_Page_Name_Button_001.TabStop = False

        Friend_Page_HDR_Button_002.Text = "  未使用"
        Friend_Page_Name_Button_002.Text = ""
        Friend_Page_HDR_Button_002.Enabled = False
        Friend_Page_Name_Button_002.Enabled = False
        Friend_Page_HDR_Button_002.TabStop = False
        Friend_Page_Name_Button_002.TabStop = False

        Friend_Page_HDR_Button_003.Text = "  未使用"
        Friend_Page_Name_Button_003.Text = ""
        Friend_Page_HDR_Button_003.Enabled = False
        Friend_Page_Name_Button_003.Enabled = False
        Friend_Page_HDR_Button_003.TabStop = False
        Friend_Page_Name_Button_003.TabStop = False

        Friend_Page_HDR_Button_004.Text = "  未使用"
        Friend_Page_Name_Button_004.Text = ""
        Friend_Page_HDR_Button_004.Enabled = False
        Friend_Page_Name_Button_004.Enabled = False
        Friend_Page_HDR_Button_004.TabStop = False
        Friend_Page_Name_Button_004.TabStop = False

        Friend_Page_HDR_Button_005.Text = "  未使用"
        Friend_Page_Name_Button_005.Text = ""
        Friend_Page_HDR_Button_005.Enabled = False
        Friend_Page_Name_Button_005.Enabled = False
        Friend_Page_HDR_Button_005.TabStop = False
        Friend_Page_Name_Button_005.TabStop = False

        Friend_Page_HDR_Button_006.Text = "  未使用"
        Friend_Page_Name_Button_006.Text = ""
        Friend_Page_HDR_Button_006.Enabled = False
        Friend_Page_Name_Button_006.Enabled = False
        Friend_Page_HDR_Button_006.TabStop = False
        Friend_Page_Name_Button_006.TabStop = False

        Friend_Page_HDR_Button_007.Text = "  未使用"
        Friend_Page_Name_Button_007.Text = ""
        Friend_Page_HDR_Button_007.Enabled = False
        Friend_Page_Name_Button_007.Enabled = False
        Friend_Page_HDR_Button_007.TabStop = False
        Friend_Page_Name_Button_007.TabStop = False

        Friend_Page_HDR_Button_008.Text = "  未使用"
        Friend_Page_Name_Button_008.Text = ""
        Friend_Page_HDR_Button_008.Enabled = False
        Friend_Page_Name_Button_008.Enabled = False
        Friend_Page_HDR_Button_008.TabStop = False
        Friend_Page_Name_Button_008.TabStop = False

        Friend_Page_HDR_Button_009.Text = "  未使用"
        Friend_Page_Name_Button_009.Text = ""
        Friend_Page_HDR_Button_009.Enabled = False
        Friend_Page_Name_Button_009.Enabled = False
        Friend_Page_HDR_Button_009.TabStop = False
        Friend_Page_Name_Button_009.TabStop = False

        Friend_Page_HDR_Button_010.Text = "  未使用"
        Friend_Page_Name_Button_010.Text = ""
        Friend_Page_HDR_Button_010.Enabled = False
        Friend_Page_Name_Button_010.Enabled = False
        Friend_Page_HDR_Button_010.TabStop = False
        Friend_Page_Name_Button_010.TabStop = False

        Friend_Page_HDR_Button_011.Text = "  未使用"
        Friend_Page_Name_Button_011.Text = ""
        Friend_Page_HDR_Button_011.Enabled = False
        Friend_Page_Name_Button_011.Enabled = False
        Friend_Page_HDR_Button_011.TabStop = False
        Friend_Page_Name_Button_011.TabStop = False

        Friend_Page_HDR_Button_012.Text = "  未使用"
        Friend_Page_Name_Button_012.Text = ""
        Friend_Page_HDR_Button_012.Enabled = False
        Friend_Page_Name_Button_012.Enabled = False
        Friend_Page_HDR_Button_012.TabStop = False
        Friend_Page_Name_Button_012.TabStop = False

        Friend_Page_HDR_Button_013.Text = "  未使用"
        Friend_Page_Name_Button_013.Text = ""
        Friend_Page_HDR_Button_013.Enabled = False
        Friend_Page_Name_Button_013.Enabled = False
        Friend_Page_HDR_Button_013.TabStop = False
        Friend_Page_Name_Button_013.TabStop = False

        Friend_Page_HDR_Button_014.Text = "  未使用"
        Friend_Page_Name_Button_014.Text = ""
        Friend_Page_HDR_Button_014.Enabled = False
        Friend_Page_Name_Button_014.Enabled = False
        Friend_Page_HDR_Button_014.TabStop = False
        Friend_Page_Name_Button_014.TabStop = False

        Friend_Page_HDR_Button_015.Text = "  未使用"
        Friend_Page_Name_Button_015.Text = ""
        Friend_Page_HDR_Button_015.Enabled = False
        Friend_Page_Name_Button_015.Enabled = False
        Friend_Page_HDR_Button_015.TabStop = False
        Friend_Page_Name_Button_015.TabStop = False

        'スタート項目Entry情報作成 1レベル目
        For dtPage_Form_Page_Loop_Entry = 1 To dtPage_Button_Max_Entry
            ' Every slot of the slot-to-page map starts at 999, meaning no page. A slot still
            ' holding 999 after the fill loop is empty, and the last-slot test in
            ' Friend_Menu_up_down_Button_Mode relies on this.
            dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = 999
        Next

        'ボタンセット
        dtPage_Form_Page_Loop_Entry = 1
        ' Slot 1 gets the window start, slot 2 the next page, and so on, with
        ' dtPage_Form_Page_Loop_Entry counting slots. Only slot numbers 1 to 15 match a Case, so a
        ' page past the fifteenth in a window would get no button.
        For dtPage_Form_Page_Proc_Entry = dtPage_Form_Page_Start_Entry To dtPage_Form_Page_Ended_Entry

            ' The header is three right-aligned three-character fields: page entry, first index
            ' and last index. Example: Entry 7, Start_Entry 61, Ended_Entry 70 gives "  7   61 -
            ' 70". A value with more than three digits keeps only its last three.
            dtPage_Form_Button_HDR = Strings.Right("   " & dtPage(dtPage_Form_Page_Proc_Entry - 1).Entry, 3) & "  " & Strings.Right("   " & dtPage(dtPage_Form_Page_Proc_Entry - 1).Start_Entry, 3) & " -" & Strings.Right("   " & dtPage(dtPage_Form_Page_Proc_Entry - 1).Ended_Entry, 3)
            dtPage_Form_Button_Mode = "N"

            ' The name comes from the page's first dtIndex record, also zero-based. Status N shows
            ' the unused label; otherwise the first 25 characters of File_Name are shown.
            dtPage_Index_Entry = dtPage(dtPage_Form_Page_Proc_Entry - 1).Start_Entry
            If dtIndex(dtPage_Index_Entry - 1).Status = "N" Then
                dtPage_Form_Button_Name = "未使用"
            Else
                dtPage_Form_Button_Name = Mid(dtIndex(dtPage_Index_Entry - 1).File_Name, 1, 25)
            End If

            ' Unselected slots are painted black. dtPage_Form_Button_Color is read only when the
            ' mode is S, and both tests below set it whenever they set S.
            dtPage_Form_Button_Menu_Color = Color.Black

            ' Both the calling page and the preselected page are highlighted. When they are the
            ' same page the second test runs last, so the shortcut colour wins over the select
            ' colour.
            If dtPage(dtPage_Form_Page_Proc_Entry - 1).Entry = dtPage_Call_Form_Page_Entry Then
                dtPage_Form_Button_Mode = "S"
                dtPage_Form_Button_Color = dtOption_Color_Index_Select_Back
            End If

            If dtPage(dtPage_Form_Page_Proc_Entry - 1).Entry = dtPage_Return_Page_Entry Then
                dtPage_Form_Button_Mode = "S"
                dtPage_Form_Button_Color = dtOption_Color_Shcat_Button
            End If

            Select Case dtPage_Form_Page_Loop_Entry
                Case 1
                    ' The map stores the loop's page number, which the click handler returns as
                    ' the chosen page. Only the header button joins the tab order; the name button
                    ' is just enabled.
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_001.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_001.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_001.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_001.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_001.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_001.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_001.TabStop = True
                    Friend_Page_HDR_Button_001.Enabled = True
                    Friend_Page_Name_Button_001.Enabled = True
                Case 2
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_002.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_002.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_002.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_002.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_002.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_002.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_002.TabStop = True
                    Friend_Page_HDR_Button_002.Enabled = True
                    Friend_Page_Name_Button_002.Enabled = True
                Case 3
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_003.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_003.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_003.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_003.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_003.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_003.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_003.TabStop = True
                    Friend_Page_HDR_Button_003.Enabled = True
                    Friend_Page_Name_Button_003.Enabled = True
                Case 4
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_004.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_004.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_004.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_004.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_004.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_004.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_004.TabStop = True
                    Friend_Page_HDR_Button_004.Enabled = True
                    Friend_Page_Name_Button_004.Enabled = True
                Case 5
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_005.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_005.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_005.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_005.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_005.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_005.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_005.TabStop = True
                    Friend_Page_HDR_Button_005.Enabled = True
                    Friend_Page_Name_Button_005.Enabled = True
                Case 6
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_006.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_006.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_006.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_006.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_006.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_006.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_006.TabStop = True
                    Friend_Page_HDR_Button_006.Enabled = True
                    Friend_Page_Name_Button_006.Enabled = True
                Case 7
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_007.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_007.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_007.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_007.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_007.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_007.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_007.TabStop = True
                    Friend_Page_HDR_Button_007.Enabled = True
                    Friend_Page_Name_Button_007.Enabled = True
                Case 8
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_008.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_008.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_008.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_008.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_008.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_008.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_008.TabStop = True
                    Friend_Page_HDR_Button_008.Enabled = True
                    Friend_Page_Name_Button_008.Enabled = True
                Case 9
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_009.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_009.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_009.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_009.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_009.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_009.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_009.TabStop = True
                    Friend_Page_HDR_Button_009.Enabled = True
                    Friend_Page_Name_Button_009.Enabled = True
                Case 10
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_010.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_010.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_010.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_010.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_010.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_010.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_010.TabStop = True
                    Friend_Page_HDR_Button_010.Enabled = True
                    Friend_Page_Name_Button_010.Enabled = True
                Case 11
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_011.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_011.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_011.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_011.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_011.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_011.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_011.TabStop = True
                    Friend_Page_HDR_Button_011.Enabled = True
                    Friend_Page_Name_Button_011.Enabled = True
                Case 12
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_012.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_012.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_012.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_012.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_012.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_012.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_012.TabStop = True
                    Friend_Page_HDR_Button_012.Enabled = True
                    Friend_Page_Name_Button_012.Enabled = True
                Case 13
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_013.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_013.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_013.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_013.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_013.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_013.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_013.TabStop = True
                    Friend_Page_HDR_Button_013.Enabled = True
                    Friend_Page_Name_Button_013.Enabled = True
                Case 14
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_014.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_014.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_014.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_014.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_014.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_014.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_014.TabStop = True
                    Friend_Page_HDR_Button_014.Enabled = True
                    Friend_Page_Name_Button_014.Enabled = True
                ' Friend_Menu_up_down_Button_Mode reads slot dtPage_Button_Max_Entry as the last
                ' one, so its down test lines up with this slot only when that value is 15.
                Case 15
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    Friend_Page_HDR_Button_015.Text = dtPage_Form_Button_HDR
                    Friend_Page_Name_Button_015.Text = dtPage_Form_Button_Name

                    If dtPage_Form_Button_Mode = "S" Then
                        Friend_Page_HDR_Button_015.BackColor = dtPage_Form_Button_Color
                        Friend_Page_Name_Button_015.BackColor = dtPage_Form_Button_Color
                    Else
                        Friend_Page_HDR_Button_015.BackColor = dtPage_Form_Button_Menu_Color
                        Friend_Page_Name_Button_015.BackColor = dtPage_Form_Button_Menu_Color
                    End If
                    Friend_Page_HDR_Button_015.TabStop = True
                    Friend_Page_HDR_Button_015.Enabled = True
                    Friend_Page_Name_Button_015.Enabled = True
            End Select
            ' The slot counter advances once per page, highlighted or not.
            dtPage_Form_Page_Loop_Entry += 1
        Next

    End Sub

    ''' <summary>
    ''' Enables scroll-up only when slot 1 does not hold page 1. Enables scroll-down only when the
    ''' last slot holds a page below the mode's last page. An empty last slot holds 999, so a window
    ''' shorter than the slot count disables scroll-down whenever the last page is below 999.
    ''' Example: last page 30 and window 16-30 give slot 1 = 16, so up is enabled, and last slot =
    ''' 30, so down is disabled.
    ''' </summary>
    Private Sub Friend_Menu_up_down_Button_Mode()

        If dtPage_Form_Button_Entry(0) = 1 Then
            Friend_Page_UP_Plas_Button.Enabled = False
            Friend_Page_UP_Plas_Button.TabStop = False
        Else
            Friend_Page_UP_Plas_Button.Enabled = True
            Friend_Page_UP_Plas_Button.TabStop = True
        End If

        If dtPage_Form_Button_Entry(dtPage_Button_Max_Entry - 1) >= dtPage_Form_Page_Last_Entry Then
            Friend_Page_DOUN_Plas_Button.Enabled = False
            Friend_Page_DOUN_Plas_Button.TabStop = False
        Else
            Friend_Page_DOUN_Plas_Button.Enabled = True
            Friend_Page_DOUN_Plas_Button.TabStop = True
        End If

    End Sub

    'スタートモード選択メッセージモード
    Private Sub Friend_Menu_Page_Message_Mode()
        If dtPage_Call_Form_Page_Entry = dtPage_Return_Page_Entry Then
            Friend_Page_Msg_Button.Text = "  表示中のページです。"
        Else
            Friend_Page_Msg_Button.Text = "P" & Strings.Right("  " & dtPage_Call_Form_Page_Entry, 3) & " → P" & Strings.Right("  " & dtPage_Return_Page_Entry, 3) & "　への移動"
        End If

    End Sub

    'スタート項目のカーソルUP
    Private Sub Friend_Menu_Page_Select_UP()

        ' Moves the preselection one page back and does nothing at page 1. If the new page is
        ' outside the window, the window moves before the whole view is redrawn. If the page lies
        ' past the end, the window moves forward in steps of 5 until its 15-page end reaches the
        ' page. If it lies before the start and the start is above 1, the window moves back one
        ' step of 5. Example: window 6-20 with page 6 preselected gives page 5 and window 1-15.
        If dtPage_Return_Page_Entry > 1 Then
            dtPage_Return_Page_Entry -= 1

            ' The empty Then branch means a page already inside the window needs no scrolling,
            ' only the redraw.
            If dtPage_Form_Page_Start_Entry <= dtPage_Return_Page_Entry And dtPage_Return_Page_Entry <= dtPage_Form_Page_Ended_Entry Then
            Else
                If dtPage_Return_Page_Entry > dtPage_Form_Page_Ended_Entry Then
                    ' A page past the end happens after the scroll buttons have moved the window
                    ' away from it. Example: window 1-15 with page 30 preselected gives page 29,
                    ' and the start goes 1, 6, 11, 16, so the window becomes 16-30.
                    Do While dtPage_Form_Page_Start_Entry + 15 - 1 < dtPage_Return_Page_Entry
                        dtPage_Form_Page_Start_Entry += 5
                    Loop
                    dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
                    If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
                        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
                    End If
                ElseIf dtPage_Form_Page_Start_Entry > 1 Then
                    ' Only one step back is taken here; it covers the case where the page was the
                    ' first visible one and has just moved one before the start.
                    dtPage_Form_Page_Start_Entry -= 5
                    dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
                    If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
                        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
                    End If
                End If
            End If

            Call Friend_Page_Button_Mode()
            Call Friend_Menu_up_down_Button_Mode()
            Call Friend_Menu_Page_Message_Mode()
        End If
    End Sub

    'スタート項目のカーソルDOWN
    Private Sub Friend_Menu_Page_Select_DOWN()

        ' Moves the preselection one page on, stopping at the mode's last page. If the page falls
        ' before the window, the start steps back by 5 until it is at or below the page. If it
        ' falls after the end and the end is below the last page, the window moves one step of 5
        ' on. Example: window 1-15, last page 30, page 15 preselected gives page 16 and window
        ' 6-20.
        If dtPage_Return_Page_Entry < dtPage_Form_Page_Last_Entry Then
            dtPage_Return_Page_Entry += 1

            If dtPage_Form_Page_Start_Entry <= dtPage_Return_Page_Entry And dtPage_Return_Page_Entry <= dtPage_Form_Page_Ended_Entry Then
            Else
                If dtPage_Return_Page_Entry < dtPage_Form_Page_Start_Entry Then
                    ' Example: window 16-30 with page 3 preselected gives page 4, and the start
                    ' goes 16, 11, 6, 1, so the window becomes 1-15.
                    Do While dtPage_Form_Page_Start_Entry > dtPage_Return_Page_Entry
                        dtPage_Form_Page_Start_Entry -= 5
                    Loop
                    dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
                    If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
                        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
                    End If
                ElseIf dtPage_Form_Page_Ended_Entry < dtPage_Form_Page_Last_Entry Then
                    ' Because window starts are 1 plus a multiple of 5, this step keeps the ten
                    ' pages that overlap and adds five new ones.
                    dtPage_Form_Page_Start_Entry += 5
                    dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
                    If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
                        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
                    End If
                End If
            End If
            Call Friend_Page_Button_Mode()
            Call Friend_Menu_up_down_Button_Mode()
            Call Friend_Menu_Page_Message_Mode()
        End If
    End Sub


    ''' <summary>
    ''' Only Alt combinations act. When Alt is held, e.Alt converts to -1 (all bits set), so
    ''' Keys.Enter And e.Alt equals Keys.Enter; without Alt every Case value becomes 0, which is
    ''' Keys.None. Enter confirms, Delete cancels, Up and Down move the preselection, and PageUp and
    ''' PageDown press the scroll buttons. PerformClick does nothing while those buttons are
    ''' disabled.
    ''' </summary>
    Private Sub Folder_Mente_Page_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter And e.Alt
                Call Friend_Page_Msg_Button.PerformClick()
            Case Keys.Delete And e.Alt
                Call Friend_Menu_Page_Cancel_Button.PerformClick()
            Case Keys.Up And e.Alt
                Call Friend_Menu_Page_Select_UP()
            Case Keys.Down And e.Alt
                Call Friend_Menu_Page_Select_DOWN()
            Case Keys.PageUp And e.Alt
                Call Friend_Page_UP_Plas_Button.PerformClick()
            Case Keys.PageDown And e.Alt
                Call Friend_Page_DOUN_Plas_Button.PerformClick()
        End Select

    End Sub

    ''' <summary>
    ''' Confirms the preselected page. Alt+Enter and the range check in Load both route through this
    ''' handler. For a calling page outside 1 to dtPage_Last_Entry, the form just closes and the
    ''' return values stay as they were.
    ''' </summary>
    Private Sub Friend_Page_Msg_Button_Click(sender As Object, e As EventArgs) Handles Friend_Page_Msg_Button.Click
        ' For a valid calling page, the three return values are written before Close, so the
        ' caller can read them after the form is gone.
        If dtPage_Call_Form_Page_Entry > 0 And dtPage_Call_Form_Page_Entry <= dtPage_Last_Entry Then
            dtPage_Return_Index_Start_Entry = dtPage(dtPage_Return_Page_Entry - 1).Start_Entry
            dtPage_Return_Index_Ended_Entry = dtPage(dtPage_Return_Page_Entry - 1).Ended_Entry
            dtPage_Return_Index_Make_Entry = dtPage(dtPage_Return_Page_Entry - 1).Use_Entry
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Page_Cancel_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Page_Cancel_Button.Click
        ' Cancel returns the calling page's own values. Indexing dtPage with it requires the
        ' calling page to be a page number of 1 or more.
        dtPage_Return_Page_Entry = dtPage_Call_Form_Page_Entry
        dtPage_Return_Index_Start_Entry = dtPage(dtPage_Return_Page_Entry - 1).Start_Entry
        dtPage_Return_Index_Ended_Entry = dtPage(dtPage_Return_Page_Entry - 1).Ended_Entry
        dtPage_Return_Index_Make_Entry = dtPage(dtPage_Return_Page_Entry - 1).Use_Entry
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Scrolls the window 5 pages back. The button is enabled only when slot 1 is not page 1, and
    ''' starts are always 1 plus a multiple of 5, so the new start is at least 1. The preselected
    ''' page does not change and may drop out of view; the select routines bring the window back to
    ''' it.
    ''' </summary>
    Private Sub Friend_Page_UP_Plas_Button_Click(sender As Object, e As EventArgs) Handles Friend_Page_UP_Plas_Button.Click

        dtPage_Form_Page_Start_Entry -= 5
        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
        If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
            dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
        End If
        ' Colours are reset before the redraw, as in the scroll-down handler.
        Call Friend_Page_Color_Make()
        Call Friend_Page_Button_Mode()
        Call Friend_Menu_up_down_Button_Mode()
        Call Friend_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Scrolls the window 5 pages on; the button is enabled only while the last slot holds a page
    ''' below the mode's last page. Example: last page 32, window 16-30 becomes 21-35, which the
    ''' clamp cuts to 21-32, leaving slots 13 to 15 empty.
    ''' </summary>
    Private Sub Friend_Page_DOUN_Plas_Button_Click(sender As Object, e As EventArgs) Handles Friend_Page_DOUN_Plas_Button.Click

        dtPage_Form_Page_Start_Entry += 5
        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
        If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
            dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
        End If
        ' Friend_Page_Button_Mode recolours only filled slots. Without this reset, the empty slots
        ' 13 to 15 in that example would keep the black or highlight colour from the previous
        ' draw.
        Call Friend_Page_Color_Make()
        Call Friend_Page_Button_Mode()
        Call Friend_Menu_up_down_Button_Mode()
        Call Friend_Menu_Page_Message_Mode()
    End Sub

    'ボタンが押された場合
    Private Sub Friend_Page_Name_Button_001_Click(sender As Object, e As EventArgs) Handles Friend_Page_Name_Button_008.Click, Friend_Page_Name_Button_007.Click, Friend_Page_Name_Button_006.Click, Friend_Page_Name_Button_005.Click, Friend_Page_Name_Button_004.Click, Friend_Page_Name_Button_014.Click, Friend_Page_Name_Button_013.Click, Friend_Page_Name_Button_012.Click, Friend_Page_Name_Button_011.Click, Friend_Page_Name_Button_010.Click, Friend_Page_Name_Button_002.Click, Friend_Page_Name_Button_009.Click, Friend_Page_Name_Button_003.Click, Friend_Page_Name_Button_001.Click, Friend_Page_Name_Button_015.Click, Friend_Page_HDR_Button_015.Click, Friend_Page_HDR_Button_014.Click, Friend_Page_HDR_Button_013.Click, Friend_Page_HDR_Button_012.Click, Friend_Page_HDR_Button_011.Click, Friend_Page_HDR_Button_010.Click, Friend_Page_HDR_Button_009.Click, Friend_Page_HDR_Button_008.Click, Friend_Page_HDR_Button_006.Click, Friend_Page_HDR_Button_007.Click, Friend_Page_HDR_Button_005.Click, Friend_Page_HDR_Button_004.Click, Friend_Page_HDR_Button_003.Click, Friend_Page_HDR_Button_002.Click, Friend_Page_HDR_Button_001.Click

        ' All 30 slot buttons share this handler. The header and name buttons of slot n both map
        ' to dtPage_Form_Button_Entry(n - 1). Friend_Page_Button_Mode enables only the slots it
        ' filled, so a user click never returns the 999 marker. Example: clicking the name button
        ' of slot 3 while the window is 6-20 returns page 8.
        If sender Is Friend_Page_Name_Button_001 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(0)
        ElseIf sender Is Friend_Page_HDR_Button_001 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(0)

        ElseIf sender Is Friend_Page_Name_Button_002 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(1)
        ElseIf sender Is Friend_Page_HDR_Button_002 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(1)

        ElseIf sender Is Friend_Page_Name_Button_003 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(2)
        ElseIf sender Is Friend_Page_HDR_Button_003 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(2)

        ElseIf sender Is Friend_Page_Name_Button_004 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(3)
        ElseIf sender Is Friend_Page_HDR_Button_004 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(3)

        ElseIf sender Is Friend_Page_Name_Button_005 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(4)
        ElseIf sender Is Friend_Page_HDR_Button_005 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(4)

        ElseIf sender Is Friend_Page_Name_Button_006 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(5)
        ElseIf sender Is Friend_Page_HDR_Button_006 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(5)

        ElseIf sender Is Friend_Page_Name_Button_007 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(6)
        ElseIf sender Is Friend_Page_HDR_Button_007 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(6)

        ElseIf sender Is Friend_Page_Name_Button_008 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(7)
        ElseIf sender Is Friend_Page_HDR_Button_008 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(7)

        ElseIf sender Is Friend_Page_Name_Button_009 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(8)
        ElseIf sender Is Friend_Page_HDR_Button_009 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(8)

        ElseIf sender Is Friend_Page_Name_Button_010 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(9)
        ElseIf sender Is Friend_Page_HDR_Button_010 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(9)

        ElseIf sender Is Friend_Page_Name_Button_011 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(10)
        ElseIf sender Is Friend_Page_HDR_Button_011 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(10)

        ElseIf sender Is Friend_Page_Name_Button_012 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(11)
        ElseIf sender Is Friend_Page_HDR_Button_012 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(11)

        ElseIf sender Is Friend_Page_Name_Button_013 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(12)
        ElseIf sender Is Friend_Page_HDR_Button_013 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(12)

        ElseIf sender Is Friend_Page_Name_Button_014 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(13)
        ElseIf sender Is Friend_Page_HDR_Button_014 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(13)

        ElseIf sender Is Friend_Page_Name_Button_015 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(14)
        ElseIf sender Is Friend_Page_HDR_Button_015 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(14)
        Else
            ' Any other sender leaves the form open and the return values untouched.
            Exit Sub
        End If
        ' Copies the chosen page's Start_Entry, Ended_Entry and Use_Entry into the shared return
        ' values before closing, in the same way as the confirm and cancel handlers.
        dtPage_Return_Index_Start_Entry = dtPage(dtPage_Return_Page_Entry - 1).Start_Entry
        dtPage_Return_Index_Ended_Entry = dtPage(dtPage_Return_Page_Entry - 1).Ended_Entry
        dtPage_Return_Index_Make_Entry = dtPage(dtPage_Return_Page_Entry - 1).Use_Entry
        Me.Close()
        Me.Dispose()

    End Sub

    'ツールツールTIMEタイマー
    Private Sub Friend_Tool_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Timer.Tick

        ' One-shot: the timer is stopped at once, so each hover shows at most one message.
        Friend_Tool_Msg_Timer.Enabled = False

        ' The cursor must stay on the same screen point across two 300 ms waits before anything is
        ' shown. These waits block the UI thread for up to 600 ms on top of the timer interval.
        dtTool_Mouse_Point = System.Windows.Forms.Cursor.Position
        System.Threading.Thread.Sleep(300)

        If dtTool_Mouse_Point = System.Windows.Forms.Cursor.Position Then
            System.Threading.Thread.Sleep(300)
            If dtTool_Mouse_Point = System.Windows.Forms.Cursor.Position Then

                ' dtTool_Mouse_Select, set by the hover handler that armed the timer, picks the
                ' text; a key with no matching Case shows nothing. Each case sets the shared
                ' position, width and text, then calls
                ' Friend_Tool_Message_Form.Friend_Tool_Messages_Control.
                Select Case dtTool_Mouse_Select
                    Case "Friend_Page_Msg_Button_MouseHover"
                        ' Messages sit against this form's right edge, at the height of the
                        ' hovered control or of its panel.
                        dtTool_Msg_Top = Me.Top + Friend_Page_Hdr_Panel.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 350
                        dtTool_Msg = "*[Alt+Enter] 表示中のページへ移動します。"
                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                        Exit Sub

                    Case "Friend_Menu_Page_Cancel_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Page_Hdr_Panel.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 400
                        dtTool_Msg = "*[A[Alt+Delete] ページ移動をキャンセルします。"
                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                        Exit Sub

                    Case "Friend_Page_UP_Plas_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Page_UP_Plas_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[Alt+PageUp] ページ表示を前５ページ移動します。"
                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                        Exit Sub

                    Case "Friend_Page_HDR_Button"
                        ' All 15 header buttons share one key, so the message is always placed
                        ' level with the first slot's panel, whichever slot is hovered.
                        dtTool_Msg_Top = Me.Top + Friend_Page_Panel_001.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[ページとインデックス番号を表示します。]" & vbNewLine & "*[クリック] クリックページに移動します。"
                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                        Exit Sub

                    Case "Friend_Page_Name_Button"
                        ' The same holds for the name buttons, which share one key and the first
                        ' slot's panel height.
                        dtTool_Msg_Top = Me.Top + Friend_Page_Panel_001.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 300
                        dtTool_Msg = "*[ページ先頭インデックスの情報を表示します。]" & vbNewLine & "*[クリック] クリックページに移動します。"
                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                        Exit Sub

                    Case "Friend_Page_DOUN_Plas_Button_MouseHover"
                        dtTool_Msg_Top = Me.Top + Friend_Page_DOUN_Plas_Button.Top
                        dtTool_Msg_Left = Me.Left + Me.Width
                        dtTool_Msg_Width = 450
                        dtTool_Msg = "*[Alt+PageDown]・ページ表示を後５ページ移動します。"
                        Call Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                        Exit Sub
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each hover handler stops the timer, records which control is under the cursor and restarts
    ''' the timer with dtTool_Msg_Interval_Time. Stopping first makes a fresh hover restart the
    ''' countdown instead of continuing the previous one.
    ''' </summary>
    Private Sub Friend_Page_Msg_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Page_Msg_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Page_Msg_Button_MouseHover"

        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Menu_Page_Cancel_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Menu_Page_Cancel_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False

        ' The key string must match its Case in the tick handler exactly, or no message appears.
        dtTool_Mouse_Select = "Friend_Menu_Page_Cancel_Button_MouseHover"

        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Page_UP_Plas_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Page_UP_Plas_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False

        ' Same pattern as the message button; the scroll-up message is placed level with this
        ' button.
        dtTool_Mouse_Select = "Friend_Page_UP_Plas_Button_MouseHover"

        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Page_DOUN_Plas_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Page_DOUN_Plas_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False

        ' Same pattern; the scroll-down message is placed level with this button.
        dtTool_Mouse_Select = "Friend_Page_DOUN_Plas_Button_MouseHover"

        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' One handler serves all 15 header buttons with one key, so the tick handler cannot tell which
    ''' slot was hovered.
    ''' </summary>
    Private Sub Friend_Page_HDR_Button_001_MouseHover(sender As Object, e As EventArgs) Handles Friend_Page_HDR_Button_005.MouseHover, Friend_Page_HDR_Button_006.MouseHover, Friend_Page_HDR_Button_007.MouseHover, Friend_Page_HDR_Button_008.MouseHover, Friend_Page_HDR_Button_009.MouseHover, Friend_Page_HDR_Button_004.MouseHover, Friend_Page_HDR_Button_003.MouseHover, Friend_Page_HDR_Button_002.MouseHover, Friend_Page_HDR_Button_001.MouseHover, Friend_Page_HDR_Button_015.MouseHover, Friend_Page_HDR_Button_014.MouseHover, Friend_Page_HDR_Button_013.MouseHover, Friend_Page_HDR_Button_012.MouseHover, Friend_Page_HDR_Button_011.MouseHover, Friend_Page_HDR_Button_010.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False

        dtTool_Mouse_Select = "Friend_Page_HDR_Button"

        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub
    ''' <summary>
    ''' Likewise, one handler and one key serve all 15 name buttons.
    ''' </summary>
    Private Sub Friend_Page_Name_Button_001_MouseHover(sender As Object, e As EventArgs) Handles Friend_Page_Name_Button_004.MouseHover, Friend_Page_Name_Button_010.MouseHover, Friend_Page_Name_Button_009.MouseHover, Friend_Page_Name_Button_008.MouseHover, Friend_Page_Name_Button_007.MouseHover, Friend_Page_Name_Button_006.MouseHover, Friend_Page_Name_Button_005.MouseHover, Friend_Page_Name_Button_003.MouseHover, Friend_Page_Name_Button_002.MouseHover, Friend_Page_Name_Button_001.MouseHover, Friend_Page_Name_Button_015.MouseHover, Friend_Page_Name_Button_014.MouseHover, Friend_Page_Name_Button_013.MouseHover, Friend_Page_Name_Button_012.MouseHover, Friend_Page_Name_Button_011.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False

        dtTool_Mouse_Select = "Friend_Page_Name_Button"

        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

End Class
