''' <summary>
''' Shows a black 48-pixel square, kept on top, in the screen corner chosen by dtOption_Select_51.
''' It labels itself for the pending quit request and records that request in the shared
''' dfMenu_Form_Quit_Mode. A click or Alt+R clears that mode and closes the form, while Alt+F1 hands
''' window control to Friend_Menu_Form. Hovering fills the shared short-message position and text,
''' then calls Friend_Short_Msg_Form.
''' </summary>
Public Class Friend_Quit_Form
    Private Sub Friend_Quiet_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = Color.Black
        Me.ForeColor = dtOption_Color_Form_Font
        TopMost = True
        Me.Width = 48
        Me.Height = 48

        ' Corner codes are 0 top-left, 1 bottom-left, 2 top-right and 3 bottom-right; any other
        ' value leaves the default position. The right-hand cases subtract Height, which equals
        ' Width on this square form.
        Select Case dtOption_Select_51
            Case 0
                Me.Top = 0
                Me.Left = 0
            Case 1
                Me.Top = dcWindows_Max_Height - Me.Height
                Me.Left = 0
            Case 2
                Me.Top = 0
                Me.Left = dcWindows_Max_Width - Me.Height
            Case 3
                Me.Top = dcWindows_Max_Height - Me.Height
                Me.Left = dcWindows_Max_Width - Me.Height
        End Select

        ' Only 'K' and 'Q' set a mode and label; any other request leaves both unchanged.
        Select Case dtMenu_Form_Quit_Reqest
            Case "K"c
                dfMenu_Form_Quit_Mode = "KEYDOWN"
                Friend_Quite_Label.Text = "Key_D"
            Case "Q"c
                dfMenu_Form_Quit_Mode = "QUIT"
                Friend_Quite_Label.Text = "Quit"
        End Select
    End Sub

    Private Sub Friend_Quit_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.R And e.Alt = True Then
            ' The mode is emptied before closing, so dismissing the form leaves no quit mode set.
            dfMenu_Form_Quit_Mode = ""
            Me.Close()
            Me.Dispose()
        ElseIf e.KeyCode = Keys.F1 And e.Alt = True Then
            dtMenu_Form_Windows_Mode = 1
            Friend_Menu_Form.Friend_Menu_Sub_Windows_Control()
        End If
        TopMost = True
    End Sub

    Private Sub Friend_Quit_Form_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        dfMenu_Form_Quit_Mode = ""
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Quit_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        dtShort_Msg_Width = 200
        Select Case dtOption_Select_51
            Case 0
                ' At top corners the message sits 48 pixels below the form, and at bottom corners
                ' 38 pixels above it.
                dtShort_Msg_Top = Me.Top + 48
                dtShort_Msg_Left = 0
            Case 1
                dtShort_Msg_Top = Me.Top - 38
                dtShort_Msg_Left = 0
            Case 2
                dtShort_Msg_Top = Me.Top + 48
                ' Right-aligns the message with the form: at Left 1872 it gives 1872 + 48 - 200 =
                ' 1720.
                dtShort_Msg_Left = Me.Left + Me.Width - dtShort_Msg_Width
            Case 3
                dtShort_Msg_Top = Me.Top - 38
                dtShort_Msg_Left = Me.Left + Me.Width - dtShort_Msg_Width
        End Select
        Select Case dtMenu_Form_Quit_Reqest
            Case "K"c
                dtShort_Msg = "*I Friend of Shortcut" & vbNewLine & "「KeyDown」モード中です。"
            Case "Q"c
                dtShort_Msg = "*I Friend of Shortcut" & vbNewLine & "「Quit」モード中です。"
        End Select
        ' Called last so that the position, width and text are already filled in.
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        TopMost = True
    End Sub
End Class
