''' <summary>
''' A pop-up menu form that reads its colours, position, title and up to fifteen entry labels from
''' shared dtLeft_Form_* and dtOption_* values when it loads, then stacks the used buttons under a
''' title bar and sizes itself to fit them. Entries past the requested count stay on the form but
''' are moved just beyond its right edge and dropped from the tab order. The choice is returned
''' through the shared dtLeft_Form_Select: 1 to 15 for a button click or its Alt shortcut, and 0 for
''' a click on the form background, an Alt shortcut with no entry, or the close timer running out.
''' The timer starts with a configured number of seconds, stops while the mouse is over the form,
''' and restarts at five seconds when the mouse leaves. Callers therefore set the requested
''' position, title, entry count and menu array before the form loads, and read dtLeft_Form_Select
''' after it closes.
''' </summary>
Public Class Friend_Left_Menu_Form
    Private Sub Friend_Left_Menu_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The colours are read from the shared option values on every Load, so a change to those
        ' options shows up the next time this menu is opened.
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font
        Friend_Left_Title_Button.BackColor = dtOption_Color_Form_Color
        Friend_Left_Title_Button.ForeColor = dtOption_Color_Form_Font

        ' All fifteen buttons are coloured, whatever number is requested, because unused buttons
        ' are moved out of view rather than hidden.
        Friend_Menu_Button_001.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_002.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_003.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_004.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_005.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_006.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_007.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_008.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_009.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_010.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_011.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_012.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_013.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_014.BackColor = dtOption_Color_Menu_Button
        Friend_Menu_Button_015.BackColor = dtOption_Color_Menu_Button

        Friend_Menu_Button_001.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_002.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_003.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_004.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_005.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_006.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_007.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_008.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_009.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_010.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_011.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_012.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_013.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_014.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Menu_Button_015.ForeColor = dtOption_Color_Menu_Button_Font

        ' The title button never takes focus by Tab. Buttons 1 to 14 start as tab stops here, and
        ' the layout loop below turns TabStop off for every button past the requested count.
        Friend_Left_Title_Button.TabStop = False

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
        Friend_Menu_Button_011.TabStop = True
        Friend_Menu_Button_012.TabStop = True
        Friend_Menu_Button_013.TabStop = True
        Friend_Menu_Button_014.TabStop = True
        Friend_Menu_Button_015.TabStop = False

        ' The requested Top is used as given; only the horizontal position is corrected below.
        Me.Top = dtLeft_Form_Req_Top
        Dim wLeft_Tmp As Integer
        Dim wL As Integer

        ' The form is shifted left by the amount its right edge would pass dcWindows_Max_Width.
        ' Example: a requested left of 1800, a width of 200 and a limit of 1920 give wL = 2000, an
        ' overflow of 80 and a Left of 1720, so the right edge sits exactly on the limit.
        wLeft_Tmp = dtLeft_Form_Req_Left
        wL = wLeft_Tmp + Me.Width
        If wL > dcWindows_Max_Width Then
            wLeft_Tmp = dtLeft_Form_Req_Left - (wL - dcWindows_Max_Width)
        Else
            wLeft_Tmp = wLeft_Tmp
        End If
        Me.Left = wLeft_Tmp

        ' The form width is stored so the layout loop can place unused buttons at width + 10,
        ' which is outside the visible client area.
        dtLeft_Form_Width = Me.Width
        ' An empty requested title falls back to the default text.
        If dtLeft_Form_Title = "" Then
            Friend_Left_Title_Button.Text = "Friend of Shortcut"
        Else
            Friend_Left_Title_Button.Text = dtLeft_Form_Title
        End If
        ' The request title is cleared after use so a later opening without a new title gets the
        ' default. The selection is reset to 0, so until a choice is made the result reads as
        ' "nothing chosen".
        dtLeft_Form_Title = ""
        dtLeft_Form_Select = 0
        ' The height accumulator starts at the bottom of the title area, and each used button adds
        ' its own height. Example: a title top of 0, a panel height of 30 and three requested
        ' buttons 25 high give 30 + 75 = 105, and the form becomes 107 high.
        dtLeft_Form_Height = Friend_Left_Title_Button.Top + Friend_Left_Title_Panel.Height

        ' dtLeft_Form_Entry is shared state, not a local. It doubles as the loop counter; the
        ' KeyDown handler checks the requested count instead.
        For dtLeft_Form_Entry = 1 To dtLeft_Form_Max_Entry
            ' Each case lays out one fixed button. Button 1 sits directly under the title panel,
            ' and button n sits at the Top + Height of button n−1. That makes the case order part
            ' of the logic: each case relies on the one before it having already set its
            ' predecessor's Top in this pass.
            Select Case dtLeft_Form_Entry

                Case 1
                    ' Only entries up to dtLeft_Form_Req_Menu_Entry are shown. With a request of
                    ' 0, every button goes off to the right and the form ends up only as tall as
                    ' its title area plus 2.
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_001.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_001.Top = Friend_Left_Title_Button.Top + Friend_Left_Title_Panel.Height
                        Friend_Menu_Button_001.TabStop = False
                    Else
                        ' The menu array is zero-based, so entry n shows dtLeft_Form_Menu(n − 1).
                        ' The appended hint names the Alt key that KeyDown maps to the same index.
                        Friend_Menu_Button_001.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+1]"
                        Friend_Menu_Button_001.Left = 1
                        Friend_Menu_Button_001.Top = Friend_Left_Title_Button.Top + Friend_Left_Title_Panel.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_001.Height
                    End If

                Case 2
                    ' A hidden button still gets its chained Top, and its Text is left untouched.
                    ' Because of this, every button's Top is the same whatever count is requested,
                    ' and only Left, TabStop and the height total depend on it.
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_002.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_002.Top = Friend_Menu_Button_001.Top + Friend_Menu_Button_001.Height
                        Friend_Menu_Button_002.TabStop = False
                    Else
                        Friend_Menu_Button_002.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+2]"
                        Friend_Menu_Button_002.Left = 1
                        Friend_Menu_Button_002.Top = Friend_Menu_Button_001.Top + Friend_Menu_Button_001.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_002.Height
                    End If

                Case 3
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_003.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_003.Top = Friend_Menu_Button_002.Top + Friend_Menu_Button_002.Height
                        Friend_Menu_Button_003.TabStop = False
                    Else
                        Friend_Menu_Button_003.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+3]"
                        Friend_Menu_Button_003.Left = 1
                        Friend_Menu_Button_003.Top = Friend_Menu_Button_002.Top + Friend_Menu_Button_002.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_003.Height
                    End If

                Case 4
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_004.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_004.Top = Friend_Menu_Button_003.Top + Friend_Menu_Button_003.Height
                        Friend_Menu_Button_004.TabStop = False
                    Else
                        Friend_Menu_Button_004.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+4]"
                        Friend_Menu_Button_004.Left = 1
                        Friend_Menu_Button_004.Top = Friend_Menu_Button_003.Top + Friend_Menu_Button_003.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_004.Height
                    End If

                Case 5
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_005.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_005.Top = Friend_Menu_Button_004.Top + Friend_Menu_Button_004.Height
                        Friend_Menu_Button_005.TabStop = False
                    Else
                        Friend_Menu_Button_005.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+5]"
                        Friend_Menu_Button_005.Left = 1
                        Friend_Menu_Button_005.Top = Friend_Menu_Button_004.Top + Friend_Menu_Button_004.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_005.Height
                    End If

                Case 6
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_006.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_006.Top = Friend_Menu_Button_005.Top + Friend_Menu_Button_005.Height
                        Friend_Menu_Button_006.TabStop = False
                    Else
                        Friend_Menu_Button_006.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+6]"
                        Friend_Menu_Button_006.Left = 1
                        Friend_Menu_Button_006.Top = Friend_Menu_Button_005.Top + Friend_Menu_Button_005.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_006.Height
                    End If

                Case 7
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_007.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_007.Top = Friend_Menu_Button_006.Top + Friend_Menu_Button_006.Height
                        Friend_Menu_Button_007.TabStop = False
                    Else
                        Friend_Menu_Button_007.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+7]"
                        Friend_Menu_Button_007.Left = 1
                        Friend_Menu_Button_007.Top = Friend_Menu_Button_006.Top + Friend_Menu_Button_006.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_007.Height
                    End If

                Case 8
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_008.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_008.Top = Friend_Menu_Button_007.Top + Friend_Menu_Button_007.Height
                        Friend_Menu_Button_008.TabStop = False
                    Else
                        Friend_Menu_Button_008.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+8]"
                        Friend_Menu_Button_008.Left = 1
                        Friend_Menu_Button_008.Top = Friend_Menu_Button_007.Top + Friend_Menu_Button_007.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_008.Height
                    End If

                Case 9
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_009.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_009.Top = Friend_Menu_Button_008.Top + Friend_Menu_Button_008.Height
                        Friend_Menu_Button_009.TabStop = False
                    Else
                        Friend_Menu_Button_009.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+9]"
                        Friend_Menu_Button_009.Left = 1
                        Friend_Menu_Button_009.Top = Friend_Menu_Button_008.Top + Friend_Menu_Button_008.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_009.Height
                    End If


                ' Past nine the shortcut hints switch from digits to letters: A for 10 through F
                ' for 15. KeyDown uses the same mapping.
                Case 10
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_010.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_010.Top = Friend_Menu_Button_009.Top + Friend_Menu_Button_009.Height
                        Friend_Menu_Button_010.TabStop = False
                    Else
                        Friend_Menu_Button_010.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+A]"
                        Friend_Menu_Button_010.Left = 1
                        Friend_Menu_Button_010.Top = Friend_Menu_Button_009.Top + Friend_Menu_Button_009.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_010.Height
                    End If

                Case 11
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_011.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_011.Top = Friend_Menu_Button_010.Top + Friend_Menu_Button_010.Height
                        Friend_Menu_Button_011.TabStop = False
                    Else
                        Friend_Menu_Button_011.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+B]"
                        Friend_Menu_Button_011.Left = 1
                        Friend_Menu_Button_011.Top = Friend_Menu_Button_010.Top + Friend_Menu_Button_010.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_011.Height
                    End If

                Case 12
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_012.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_012.Top = Friend_Menu_Button_011.Top + Friend_Menu_Button_011.Height
                        Friend_Menu_Button_012.TabStop = False
                    Else
                        Friend_Menu_Button_012.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+C]"
                        Friend_Menu_Button_012.Left = 1
                        Friend_Menu_Button_012.Top = Friend_Menu_Button_011.Top + Friend_Menu_Button_011.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_012.Height
                    End If

                Case 13
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_013.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_013.Top = Friend_Menu_Button_012.Top + Friend_Menu_Button_012.Height
                        Friend_Menu_Button_013.TabStop = False
                    Else
                        Friend_Menu_Button_013.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+D]"
                        Friend_Menu_Button_013.Left = 1
                        Friend_Menu_Button_013.Top = Friend_Menu_Button_012.Top + Friend_Menu_Button_012.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_013.Height
                    End If

                Case 14
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_014.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_014.Top = Friend_Menu_Button_013.Top + Friend_Menu_Button_013.Height
                        Friend_Menu_Button_014.TabStop = False
                    Else
                        Friend_Menu_Button_014.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+E]"
                        Friend_Menu_Button_014.Left = 1
                        Friend_Menu_Button_014.Top = Friend_Menu_Button_013.Top + Friend_Menu_Button_013.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_014.Height
                    End If

                ' The last fixed button maps to dtLeft_Form_Menu(14), so the menu array needs at
                ' least as many elements as the requested entry count.
                Case 15
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        Friend_Menu_Button_015.Left = dtLeft_Form_Width + 10
                        Friend_Menu_Button_015.Top = Friend_Menu_Button_014.Top + Friend_Menu_Button_014.Height
                        Friend_Menu_Button_015.TabStop = False
                    Else
                        Friend_Menu_Button_015.Text = dtLeft_Form_Menu(dtLeft_Form_Entry - 1) & "[Alt+f]"
                        Friend_Menu_Button_015.Left = 1
                        Friend_Menu_Button_015.Top = Friend_Menu_Button_014.Top + Friend_Menu_Button_014.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + Friend_Menu_Button_015.Height
                    End If
                ' A dtLeft_Form_Max_Entry above 15 reaches this empty branch and lays out nothing,
                ' because there are only fifteen buttons. A value below 15 leaves the higher
                ' buttons where the designer put them.
                Case Else

            End Select
        Next dtLeft_Form_Entry
        ' Two extra pixels are left under the last visible button. The title and every visible
        ' button are already counted in dtLeft_Form_Height.
        Me.Height = dtLeft_Form_Height + 2

        ' dtOption_Select_39 is taken as seconds and converted to the milliseconds that
        ' Timer.Interval uses. Timer.Interval rejects values below 1 with an exception, so the
        ' option must be at least 1.
        Friend_Left_Menu_Close_Timer.Interval = dtOption_Select_39 * 1000
        Friend_Left_Menu_Close_Timer.Enabled = True
        ' TopMost keeps the pop-up above other windows while it waits for a choice or for the
        ' timer.
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' The timer is stopped before the selection is written, so a Tick cannot replace the chosen
    ''' index with 0. The index equals the button number, which is the array position plus one.
    ''' </summary>
    Private Sub Friend_Menu_Button_001_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_001.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 1
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as button 1: a selection of 2 corresponds to dtLeft_Form_Menu(1).
    ''' </summary>
    Private Sub Friend_Menu_Button_002_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_002.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 2
        Me.Close()
    End Sub

    Private Sub Friend_Menu_Button_003_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_003.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 3
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_004_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_004.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 4
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Buttons 3 to 15 repeat the same three steps with their own index. Only the number written to
    ''' dtLeft_Form_Select differs.
    ''' </summary>
    Private Sub Friend_Menu_Button_005_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_005.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 5
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_006_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_006.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 6
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_007_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_007.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 7
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_008_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_008.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 8
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_009_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_009.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 9
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_010_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_010.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 10
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_011_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_011.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 11
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_012_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_012.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 12
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_013_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_013.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 13
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    Private Sub Friend_Menu_Button_014_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_014.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 14
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Button 15 is the highest index any path can write, matching the fifteen-case layout and the
    ''' Alt+F shortcut.
    ''' </summary>
    Private Sub Friend_Menu_Button_015_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Button_015.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 15
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' A click on the form background, outside any button, counts as cancelling and reports 0.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 0
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' When the countdown ends without a choice, the menu closes and reports 0. The countdown is
    ''' the configured length from Load, or five seconds after the mouse has left the form.
    ''' </summary>
    Private Sub Friend_Left_Menu_Close_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Left_Menu_Close_Timer.Tick
        Friend_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 0
        Me.Close()
        Call MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Each Alt shortcut closes the form whether or not its entry exists: it writes its index when
    ''' the entry is within the requested count and 0 otherwise. Keys other than these fifteen Alt
    ''' combinations, and plain keys without Alt, leave the form open.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        '１
        If e.KeyCode = Keys.D1 And e.Alt = True Then
            ' Example: with three entries requested, Alt+2 writes 2 and closes, while Alt+4 passes
            ' this test for no entry and closes with 0. A shortcut can never select a button that
            ' the layout moved out of view.
            If dtLeft_Form_Req_Menu_Entry >= 1 Then
                dtLeft_Form_Select = 1
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '２
        ElseIf e.KeyCode = Keys.D2 And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 2 Then
                dtLeft_Form_Select = 2
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '３
        ElseIf e.KeyCode = Keys.D3 And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 3 Then
                dtLeft_Form_Select = 3
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '4
        ElseIf e.KeyCode = Keys.D4 And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 4 Then
                dtLeft_Form_Select = 4
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '5
        ElseIf e.KeyCode = Keys.D5 And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 5 Then
                dtLeft_Form_Select = 5
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '6
        ElseIf e.KeyCode = Keys.D6 And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 6 Then
                dtLeft_Form_Select = 6
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '7
        ElseIf e.KeyCode = Keys.D7 And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 7 Then
                dtLeft_Form_Select = 7
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '8
        ElseIf e.KeyCode = Keys.D8 And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 8 Then
                dtLeft_Form_Select = 8
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '9
        ElseIf e.KeyCode = Keys.D9 And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 9 Then
                dtLeft_Form_Select = 9
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '10
        ElseIf e.KeyCode = Keys.A And e.Alt = True Then
            ' Letters continue the numbering after the digits, A = 10 up to F = 15, so the
            ' threshold here is 10 rather than a digit value.
            If dtLeft_Form_Req_Menu_Entry >= 10 Then
                dtLeft_Form_Select = 10
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If

        '11
        ElseIf e.KeyCode = Keys.B And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 11 Then
                dtLeft_Form_Select = 11
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '12
        ElseIf e.KeyCode = Keys.C And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 12 Then
                dtLeft_Form_Select = 12
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '13
        ElseIf e.KeyCode = Keys.D And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 13 Then
                dtLeft_Form_Select = 13
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If

        '14
        ElseIf e.KeyCode = Keys.E And e.Alt = True Then
            If dtLeft_Form_Req_Menu_Entry >= 14 Then
                dtLeft_Form_Select = 14
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        '15
        ElseIf e.KeyCode = Keys.F And e.Alt = True Then
            ' F is the last shortcut; it selects 15 only when all fifteen entries were requested.
            If dtLeft_Form_Req_Menu_Entry >= 15 Then
                dtLeft_Form_Select = 15
                Me.Close()
                Call MyBase.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Call MyBase.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' While the pointer is over the form the countdown is stopped, so the menu does not close
    ''' under the user.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        Friend_Left_Menu_Close_Timer.Enabled = False
    End Sub

    ''' <summary>
    ''' Switching the timer off before changing Interval and then back on restarts a full countdown.
    ''' From here on, the fixed 5000 ms replaces the configured length for the rest of this form's
    ''' life. TopMost is set again so the menu stays in front after the pointer moves away.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave
        Friend_Left_Menu_Close_Timer.Enabled = False
        Friend_Left_Menu_Close_Timer.Interval = 5000
        Friend_Left_Menu_Close_Timer.Enabled = True
        Me.TopMost = True
    End Sub

End Class
