''' <summary>
''' Shows a small always-on-top popup menu that takes all its settings from shared fields in
''' Friend_Module_Table and hands its result back there. Load applies the colours, places the form
''' next to the requested point, labels up to ten buttons from dtLeft_Form_Menu, moves the unused
''' ones out of view and sizes the form to end below the last shown button. The choice is returned
''' in dtLeft_Form_Select. A button click or a valid Alt+digit writes that entry's number, while a
''' click on the form background, an Alt+digit past the shown entries or the close timer writes 0. A
''' one-second timer counts ticks in dtLeft_Form_Timer_Count and closes the menu once the pointer
''' has stayed inside or outside long enough.
''' </summary>
Public Class Friend_Left_Menu_Form
    Dim ptPonit_Start As Point
    Dim ptPonit_Mouse As Point


    Private Sub Friend_Left_Menu_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '色セット
        Me.BackColor = Friend_Module_Table.dtOption_Color_Form_Color
        Me.ForeColor = Friend_Module_Table.dtOption_Color_Form_Font

        Friend_Title_TextBox.BackColor = Friend_Module_Table.dtOption_Color_Form_Color
        Friend_Title_TextBox.ForeColor = Friend_Module_Table.dtOption_Color_Form_Font

        Friend_Menu_Button_001.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button
        Friend_Menu_Button_002.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button
        Friend_Menu_Button_003.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button
        Friend_Menu_Button_004.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button
        Friend_Menu_Button_005.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button
        Friend_Menu_Button_006.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button
        Friend_Menu_Button_007.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button
        Friend_Menu_Button_008.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button
        Friend_Menu_Button_009.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button
        Friend_Menu_Button_010.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button
        Friend_Menu_Button_011.BackColor = Friend_Module_Table.dtOption_Color_Menu_Button

        Friend_Menu_Button_001.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_002.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_003.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_004.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_005.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_006.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_007.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_008.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_009.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_010.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_011.ForeColor = Friend_Module_Table.dtOption_Color_Menu_Button_Font


        ' The title box and button 11 stay out of the tab order, and buttons 1 to 10 start
        ' tabbable. The entry loop below takes back the tab stop of each button beyond the
        ' requested entry count, so Tab cycles only through visible entries.
        Friend_Title_TextBox.TabStop = False
        Friend_Menu_Button_001.TabStop = True
        Friend_Menu_Button_002.TabStop = True
        Friend_Menu_Button_003.TabStop = True
        Friend_Menu_Button_004.TabStop = True
        Friend_Menu_Button_005.TabStop = True
        Friend_Menu_Button_006.TabStop = True
        Friend_Menu_Button_007.TabStop = True
        Friend_Menu_Button_008.TabStop = True
        Friend_Menu_Button_009.TabStop = True
        Friend_Menu_Button_010.TabStop = True
        Friend_Menu_Button_011.TabStop = False


        ' The top comes straight from the requested position. The left edge uses the requested
        ' left unless the form would run past dcWindows_Max_Width, in which case the form flips to
        ' the other side of the caller.
        Me.Top = Friend_Module_Table.dtLeft_Form_Req_Top
        Dim ix As Integer = Friend_Module_Table.dtLeft_Form_Req_Left
        ' Worked example: with requested left 1800, form width 300 and a maximum width of 1920,
        ' 1800 + 300 = 2100 exceeds 1920, so the form is flipped.
        If ix + Me.Width > Friend_Module_Table.dcWindows_Max_Width Then
            ' Continuing the example with a calling form 200 wide: 1800 - (200 + 300) + 50 = 1350.
            ' The form moves left past the caller's width, and the +50 makes the two overlap by 50
            ' pixels.
            ix = Friend_Module_Table.dtLeft_Form_Req_Left - (Friend_Module_Table.dtLeft_Form_Call_Width + Me.Width) + 50
        End If
        Me.Left = ix


        'フォーム横幅
        Friend_Module_Table.dtLeft_Form_Width = Me.Width

        'Point 
        ptPonit_Start = New Point(Me.Left, Me.Top)
        ptPonit_Mouse = New Point(ptPonit_Start.X + Friend_Menu_Button_001.Width - 30, ptPonit_Start.Y + Friend_Menu_Button_001.Top + 5)

        'Form Title
        If Friend_Module_Table.dtLeft_Form_Title = "" Then
            ' An empty requested title falls back to this fixed caption.
            Friend_Title_TextBox.Text = "Friend of Shortcut"
        Else
            Friend_Title_TextBox.Text = Friend_Module_Table.dtLeft_Form_Title
        End If

        ' The requested title is cleared once it has been used, so a later opening shows the
        ' default caption unless the caller sets a title again.
        Friend_Module_Table.dtLeft_Form_Title = ""


        ' Select starts at 0 so that every close path that does not write an entry number, such as
        ' the timer or a background click, reports no choice.
        Friend_Module_Table.dtLeft_Form_Select = 0

        ' The loop counter is the shared field itself. After the loop it holds
        ' dtLeft_Form_Max_Entry + 1.
        For Friend_Module_Table.dtLeft_Form_Entry = 1 To Friend_Module_Table.dtLeft_Form_Max_Entry
            ' Only cases 1 to 10 exist, so loop passes above 10 do nothing, and button 11 is never
            ' labelled or moved here.
            Select Case Friend_Module_Table.dtLeft_Form_Entry
                Case 1
                    ' An entry number above dtLeft_Form_Req_Menu_Entry hides its button: Left is
                    ' set to dtLeft_Form_Width + 10, which places it past the form's right edge,
                    ' and it leaves the tab order.
                    If Friend_Module_Table.dtLeft_Form_Entry > Friend_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_001.Left = Friend_Module_Table.dtLeft_Form_Width + 10
                        Friend_Menu_Button_001.TabStop = False
                    Else
                        ' dtLeft_Form_Menu is read zero-based, so entry 1 uses element 0, and the
                        ' Alt shortcut handled in KeyDown is added to the label.
                        Friend_Menu_Button_001.Text = Friend_Module_Table.dtLeft_Form_Menu(Friend_Module_Table.dtLeft_Form_Entry - 1) & "[Alt+1]"
                        Friend_Menu_Button_001.Left = 1
                        ' The height is carried forward from each shown entry to the next button's
                        ' top + 2, so the last shown entry decides the final height. If
                        ' Req_Menu_Entry is 3, the height becomes button 4's top + 2 and cuts the
                        ' form off just below button 3. With no entries shown, the shared height
                        ' keeps whatever value it already held.
                        Friend_Module_Table.dtLeft_Form_Height = Friend_Menu_Button_002.Top + 2    '繰越
                    End If
                Case 2
                    If Friend_Module_Table.dtLeft_Form_Entry > Friend_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_002.Left = Friend_Module_Table.dtLeft_Form_Width + 10
                        Friend_Menu_Button_002.TabStop = False
                    Else
                        Friend_Menu_Button_002.Text = Friend_Module_Table.dtLeft_Form_Menu(Friend_Module_Table.dtLeft_Form_Entry - 1) & "[Alt+2]"
                        Friend_Menu_Button_002.Left = 1
                        Friend_Module_Table.dtLeft_Form_Height = Friend_Menu_Button_003.Top + 2    '繰越
                    End If
                Case 3
                    If Friend_Module_Table.dtLeft_Form_Entry > Friend_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_003.Left = Friend_Module_Table.dtLeft_Form_Width + 10
                        Friend_Menu_Button_003.TabStop = False
                    Else
                        Friend_Menu_Button_003.Text = Friend_Module_Table.dtLeft_Form_Menu(Friend_Module_Table.dtLeft_Form_Entry - 1) & "[Alt+3]"
                        Friend_Menu_Button_003.Left = 1
                        Friend_Module_Table.dtLeft_Form_Height = Friend_Menu_Button_004.Top + 2    '繰越
                    End If
                Case 4
                    If Friend_Module_Table.dtLeft_Form_Entry > Friend_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_004.Left = Friend_Module_Table.dtLeft_Form_Width + 10
                        Friend_Menu_Button_004.TabStop = False
                    Else
                        Friend_Menu_Button_004.Text = Friend_Module_Table.dtLeft_Form_Menu(Friend_Module_Table.dtLeft_Form_Entry - 1) & "[Alt+4]"
                        Friend_Menu_Button_004.Left = 1
                        Friend_Module_Table.dtLeft_Form_Height = Friend_Menu_Button_005.Top + 2    '繰越
                    End If
                Case 5
                    If Friend_Module_Table.dtLeft_Form_Entry > Friend_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_005.Left = Friend_Module_Table.dtLeft_Form_Width + 10
                        Friend_Menu_Button_005.TabStop = False
                    Else
                        Friend_Menu_Button_005.Text = Friend_Module_Table.dtLeft_Form_Menu(Friend_Module_Table.dtLeft_Form_Entry - 1) & "[Alt+5]"
                        Friend_Menu_Button_005.Left = 1
                        Friend_Module_Table.dtLeft_Form_Height = Friend_Menu_Button_006.Top + 2    '繰越
                    End If
                Case 6
                    If Friend_Module_Table.dtLeft_Form_Entry > Friend_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_006.Left = Friend_Module_Table.dtLeft_Form_Width + 10
                        Friend_Menu_Button_006.TabStop = False
                    Else
                        Friend_Menu_Button_006.Text = Friend_Module_Table.dtLeft_Form_Menu(Friend_Module_Table.dtLeft_Form_Entry - 1) & "[Alt+6]"
                        Friend_Menu_Button_006.Left = 1
                        Friend_Module_Table.dtLeft_Form_Height = Friend_Menu_Button_007.Top + 2    '繰越
                    End If
                Case 7
                    If Friend_Module_Table.dtLeft_Form_Entry > Friend_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_007.Left = Friend_Module_Table.dtLeft_Form_Width + 10
                        Friend_Menu_Button_007.TabStop = False
                    Else
                        Friend_Menu_Button_007.Text = Friend_Module_Table.dtLeft_Form_Menu(Friend_Module_Table.dtLeft_Form_Entry - 1) & "[Alt+7]"
                        Friend_Menu_Button_007.Left = 1
                        Friend_Module_Table.dtLeft_Form_Height = Friend_Menu_Button_008.Top + 2    '繰越
                    End If
                Case 8
                    If Friend_Module_Table.dtLeft_Form_Entry > Friend_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_008.Left = Friend_Module_Table.dtLeft_Form_Width + 10
                        Friend_Menu_Button_008.TabStop = False
                    Else
                        Friend_Menu_Button_008.Text = Friend_Module_Table.dtLeft_Form_Menu(Friend_Module_Table.dtLeft_Form_Entry - 1) & "[Alt+8]"
                        Friend_Menu_Button_008.Left = 1
                        Friend_Module_Table.dtLeft_Form_Height = Friend_Menu_Button_009.Top + 2    '繰越
                    End If
                Case 9
                    If Friend_Module_Table.dtLeft_Form_Entry > Friend_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_009.Left = Friend_Module_Table.dtLeft_Form_Width + 10
                        Friend_Menu_Button_009.TabStop = False
                    Else
                        Friend_Menu_Button_009.Text = Friend_Module_Table.dtLeft_Form_Menu(Friend_Module_Table.dtLeft_Form_Entry - 1) & "[Alt+9]"
                        Friend_Menu_Button_009.Left = 1
                        Friend_Module_Table.dtLeft_Form_Height = Friend_Menu_Button_010.Top + 2    '繰越
                    End If
                Case 10
                    If Friend_Module_Table.dtLeft_Form_Entry > Friend_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_010.Left = Friend_Module_Table.dtLeft_Form_Width + 10
                        Friend_Menu_Button_010.TabStop = False
                    Else
                        Friend_Menu_Button_010.Text = Friend_Module_Table.dtLeft_Form_Menu(Friend_Module_Table.dtLeft_Form_Entry - 1) & "[Alt+10]"
                        Friend_Menu_Button_010.Left = 1
                        ' Entry 10 uses button 11's top as its bottom limit, so the designer
                        ' layout of button 11 sets the height when all ten entries are shown.
                        Friend_Module_Table.dtLeft_Form_Height = Friend_Menu_Button_011.Top + 2    '繰越
                    End If


            End Select

        Next

        ' Buttons placed outside the new height are cropped away, together with the ones moved to
        ' the right.
        Me.Height = Friend_Module_Table.dtLeft_Form_Height

        'Close Timer Set
        Friend_Module_Table.dtLeft_Form_Timer_Count = 0
        ' The tick counter is reset before the timer starts, because the Tick handler compares it
        ' against both closing limits.
        Friend_Left_Menu_Close_Timer.Interval = 1000 '1秒間隔
        Friend_Left_Menu_Close_Timer.Enabled = True 'タイマー開始

        ' TopMost keeps the popup above other windows while it waits for a choice.
        Me.TopMost = True
    End Sub


    ''' <summary>
    ''' Button click handlers 1 to 10 all follow one pattern: stop the close timer, write the
    ''' button's entry number to dtLeft_Form_Select, then close the form.
    ''' </summary>
    Private Sub Friend_Menu_Button_001_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_001.Click
        ' The timer is stopped and disposed before Close so that no Tick can run on a closing form
        ' and overwrite the chosen entry with 0.
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 1
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_002_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_002.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 2
        Me.Close()
    End Sub

    Private Sub Friend_Menu_Button_003_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_003.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 3
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_004_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_004.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 4
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_005_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_005.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 5
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_006_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_006.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 6
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_007_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_007.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 7
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_008_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_008.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 8
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_009_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_009.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 9
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_010_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_010.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 10
        Me.Close()
        Me.Dispose()
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' A click on the form background, outside any button, dismisses the menu and reports 0.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Dispose()

        Friend_Module_Table.dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Each tick decides whether the menu stays open, based on where the pointer is and how many
    ''' ticks have passed. The counter is shared by both branches, so time spent inside the form
    ''' also counts toward the limit used outside it.
    ''' </summary>
    Private Sub Friend_Left_Menu_Close_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Left_Menu_Close_Timer.Tick
        '------------------------------------------------------------------------------
        '終了判定
        '------------------------------------------------------------------------------

        Dim wk_Rectangle As New Rectangle(Me.Location, Me.Size)

        ' The timer is turned off first and is switched back on only on the paths that keep the
        ' menu open. Any path that falls through to the end leaves it stopped.
        Friend_Left_Menu_Close_Timer.Enabled = False

        ' Both the rectangle, built from the top-level form's Location and Size, and
        ' Cursor.Position are in screen coordinates, so the test checks whether the pointer is
        ' over the form.
        If wk_Rectangle.Contains(Cursor.Position.X, Cursor.Position.Y) Then
            '座標マウス操作
            Friend_Module_Table.dtLeft_Form_Timer_Count += 1
            ' While the pointer is over the form, the menu stays open until the count reaches
            ' dtOption_Select_39. With a value of 5, ticks 1 to 4 re-arm the timer and tick 5
            ' falls through to close, about five seconds in. A value of 1 or less closes on the
            ' first tick.
            If Friend_Module_Table.dtOption_Select_39 > Friend_Module_Table.dtLeft_Form_Timer_Count Then
                'Timer Reset
                Friend_Left_Menu_Close_Timer.Interval = 1000 '1秒間隔
                Friend_Left_Menu_Close_Timer.Enabled = True 'タイマー開始
                Exit Sub
            End If
        Else
            'キー操作
            If Friend_Module_Table.dfMenu_Form_KeyS_Mode = "YES" Then
                '何もしない
                Exit Sub
            Else
                ' In key mode ("YES") the handler returns without re-arming, so the timer stays
                ' stopped and the menu stays open until a click or an Alt key closes it. Otherwise
                ' the pointer-outside case uses a fixed limit of 3 ticks.
                Friend_Module_Table.dtLeft_Form_Timer_Count += 1
                ' Because the counter is shared, two ticks spent inside followed by one tick
                ' outside already make 3 and close the menu.
                If Friend_Module_Table.dtLeft_Form_Timer_Count < 3 Then
                    '再度セット
                    Friend_Left_Menu_Close_Timer.Interval = 1000 '1秒間隔
                    Friend_Left_Menu_Close_Timer.Enabled = True 'タイマー開始
                    Exit Sub
                End If
            End If

        End If

        ' This point is reached only when a limit has expired. The menu closes with no choice, and
        ' the timer is left disabled but not disposed.
        Friend_Module_Table.dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Alt+1 to Alt+9 select entries 1 to 9 from the keyboard. Entry 10 has no key here and can be
    ''' reached only by clicking. Any other key leaves the form and its timer untouched.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        '------------------------------------------------------------------------------
        'キー入力
        '------------------------------------------------------------------------------
        If e.KeyCode = Keys.D1 And e.Alt Then
            ' As with the click handlers, the timer is stopped and disposed before the result is
            ' written, so a pending tick cannot replace it.
            Friend_Left_Menu_Close_Timer.Enabled = False
            Friend_Left_Menu_Close_Timer.Dispose()

            ' The entry is reported only when dtLeft_Form_Req_Menu_Entry is at least the pressed number.
            ' Otherwise the menu still closes, but reports 0.
            If Friend_Module_Table.dtLeft_Form_Req_Menu_Entry >= 1 Then
                Friend_Module_Table.dtLeft_Form_Select = 1
                Me.Close()
                Me.Dispose()
            Else
                Friend_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D2 And e.Alt Then
            Friend_Left_Menu_Close_Timer.Enabled = False
            Friend_Left_Menu_Close_Timer.Dispose()

            If Friend_Module_Table.dtLeft_Form_Req_Menu_Entry >= 2 Then
                Friend_Module_Table.dtLeft_Form_Select = 2
                Me.Close()
                Me.Dispose()
            Else
                Friend_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If

        ElseIf e.KeyCode = Keys.D3 And e.Alt Then
            Friend_Left_Menu_Close_Timer.Enabled = False
            Friend_Left_Menu_Close_Timer.Dispose()

            If Friend_Module_Table.dtLeft_Form_Req_Menu_Entry >= 3 Then
                Friend_Module_Table.dtLeft_Form_Select = 3
                Me.Close()
                Me.Dispose()
            Else
                Friend_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D4 And e.Alt Then
            Friend_Left_Menu_Close_Timer.Enabled = False
            Friend_Left_Menu_Close_Timer.Dispose()

            If Friend_Module_Table.dtLeft_Form_Req_Menu_Entry >= 4 Then
                Friend_Module_Table.dtLeft_Form_Select = 4
                Me.Close()
                Me.Dispose()
            Else
                Friend_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D5 And e.Alt Then
            Friend_Left_Menu_Close_Timer.Enabled = False
            Friend_Left_Menu_Close_Timer.Dispose()

            If Friend_Module_Table.dtLeft_Form_Req_Menu_Entry >= 5 Then
                Friend_Module_Table.dtLeft_Form_Select = 5
                Me.Close()
                Me.Dispose()
            Else
                Friend_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If

        ElseIf e.KeyCode = Keys.D6 And e.Alt Then
            Friend_Left_Menu_Close_Timer.Enabled = False
            Friend_Left_Menu_Close_Timer.Dispose()

            If Friend_Module_Table.dtLeft_Form_Req_Menu_Entry >= 6 Then
                Friend_Module_Table.dtLeft_Form_Select = 6
                Me.Close()
                Me.Dispose()
            Else
                Friend_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If

        ElseIf e.KeyCode = Keys.D7 And e.Alt Then
            Friend_Left_Menu_Close_Timer.Enabled = False
            Friend_Left_Menu_Close_Timer.Dispose()

            If Friend_Module_Table.dtLeft_Form_Req_Menu_Entry >= 7 Then
                Friend_Module_Table.dtLeft_Form_Select = 7
                Me.Close()
                Me.Dispose()
            Else
                Friend_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If

        ElseIf e.KeyCode = Keys.D8 And e.Alt Then
            Friend_Left_Menu_Close_Timer.Enabled = False
            Friend_Left_Menu_Close_Timer.Dispose()

            If Friend_Module_Table.dtLeft_Form_Req_Menu_Entry >= 8 Then
                Friend_Module_Table.dtLeft_Form_Select = 8
                Me.Close()
                Me.Dispose()
            Else
                Friend_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If

        ElseIf e.KeyCode = Keys.D9 And e.Alt Then
            Friend_Left_Menu_Close_Timer.Enabled = False
            Friend_Left_Menu_Close_Timer.Dispose()

            ' The same rule as for Alt+1 applies to every digit: the number is reported only when
            ' it is within the requested entry count. For example, Alt+9 with five entries closes
            ' the menu with 0.
            If Friend_Module_Table.dtLeft_Form_Req_Menu_Entry >= 9 Then
                Friend_Module_Table.dtLeft_Form_Select = 9
                Me.Close()
                Me.Dispose()
            Else
                Friend_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If

        Else
            '処理なし
        End If

    End Sub
End Class
