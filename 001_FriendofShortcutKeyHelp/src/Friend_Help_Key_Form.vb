' A borderless help panel that parks itself at the bottom-right of the primary screen's working
' area and can be dragged, shrunk to a strip, hidden to the notification area or restored. Load
' records the working-area size and the form's designed size and home position in public fields.
' The other handlers read those fields back when shrinking or restoring.
Imports System.Windows.Forms

Public Class Friend_Help_Key_Form
    Public dcWindows_Maximized_Height As Integer
    Public dcWindows_Maximized_Width As Integer
    Public dcWindows_Max_Height As Integer
    Public dcWindows_Max_Width As Integer
    Public dtHelp_Key_Form_Top As Integer
    Public dtHelp_Key_Form_Left As Integer
    Public dtHelp_Key_Form_Height As Integer
    Public dtHelp_Key_Form_Width As Integer
    Public dtHelp_Key_Form_Mini_Top As Integer
    Public dtHelp_Key_Form_Mini_Left As Integer
    Public dtHelp_Key_Form_Mini_Height As Integer = 56
    Public dtHelp_Key_Form_Mini_Width As Integer = 290
    ''' <summary>
    ''' Restore handlers branch on "A"; the code here only ever sets "N", which makes restore also
    ''' move the form back to its home position.
    ''' </summary>
    Public dtHelp_Key_After_Mode As Char
    Public dtHelp_Key_Ver As String = "02-00"
    Private Sub Friend_Help_Key_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtDate As Date
        dtDate = Date.Now
        ' A second process with the same name means another copy is running, so this one asks the
        ' application to exit.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            Application.Exit()
        End If
        Dim rc As Rectangle = Screen.PrimaryScreen.WorkingArea
        Me.dcWindows_Maximized_Height = rc.Height
        Me.dcWindows_Max_Height = dcWindows_Maximized_Height
        Me.dcWindows_Maximized_Width = rc.Width
        Me.dcWindows_Max_Width = dcWindows_Maximized_Width
        ' With a working area of top 0 and height 1040 and a 400-pixel form, this gives 640; the
        ' subtraction below lifts it to 584, leaving a 56-pixel gap above the bottom edge.
        Me.dtHelp_Key_Form_Top = rc.Top + Me.dcWindows_Max_Height - Me.Height
        Me.dtHelp_Key_Form_Left = rc.Left + Me.dcWindows_Max_Width - Me.Width
        Me.dtHelp_Key_Form_Height = Me.Height
        Me.dtHelp_Key_Form_Width = Me.Width
        Me.dtHelp_Key_Form_Top = Me.dtHelp_Key_Form_Top - 56
        Me.Top = Me.dtHelp_Key_Form_Top
        Me.Left = Me.dtHelp_Key_Form_Left
        Me.Friend_Help_Key_HDR_Button.Text = "＜Friend Of Shortcut " & dtHelp_Key_Ver & " ショートカットキー＞"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        dtHelp_Key_After_Mode = "N"
        Me.Friend_Help_Key_NotifyIcon.Visible = True
        Me.TopMost = True
    End Sub

    Public dtmousePoint As Point

    Private Sub Friend_Help_Key_Form_MouseDown(ByVal sender As Object,
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles Friend_Help_Key_Form_Non_Button.MouseDown, MyBase.MouseDown
        ' Masking with And lets a drag start even if other buttons are also held.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            dtmousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Friend_Help_Key_Form_MouseMove(ByVal sender As Object,
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles Friend_Help_Key_Form_Non_Button.MouseMove, MyBase.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            'マウスがあった位置を新しい位置にする
            Me.Left += (e.X - dtmousePoint.X)
            ' The event coordinates are relative to the form, and the form moves with the cursor,
            ' so the stored press point stays the fixed grip offset.
            Me.Top += (e.Y - dtmousePoint.Y)
        End If
    End Sub

    Private Sub Friend_Help_Key_Form_Close_Button_Click(sender As Object, e As EventArgs) Handles Friend_Help_Key_Form_Close_Button.Click
        'フォーム変数を閉じる
        Friend_Help_Key_NotifyIcon.Dispose()
        Me.Visible = False
        Close()
        Dispose()
    End Sub

    Private Sub Friend_Help_Key_Form_Non_Button_Click(sender As Object, e As EventArgs) Handles Friend_Help_Key_Form_Non_Button.Click

    End Sub

    Private Sub Friend_Help_Key_Form_Taskber_Button_Click_1(sender As Object, e As EventArgs) Handles Friend_Help_Key_Form_Taskber_Button.Click
        ' The icon stays visible so that clicking it can bring the form back.
        Friend_Help_Key_NotifyIcon.Visible = True
        Me.Visible = False
    End Sub

    Private Sub Friend_Help_Key_Form_Mini_Button_Click(sender As Object, e As EventArgs) Handles Friend_Help_Key_Form_Mini_Button.Click
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Height = 56
        Me.Width = dtHelp_Key_Form_Mini_Width
        Me.Left = dtHelp_Key_Form_Left
        ' With working-area top 0 and height 1040, the top is 1040 - 168 = 872, so the 56-pixel
        ' strip sits 112 pixels above the bottom edge; the next line overrides the left set just
        ' above.
        Me.Top = Screen.PrimaryScreen.WorkingArea.Top + dcWindows_Max_Height - (Me.Height + 56 + 56)
        Me.Left = Screen.PrimaryScreen.WorkingArea.Left + dcWindows_Max_Width - Me.Width
        dtHelp_Key_After_Mode = "N"
        Me.TopMost = False
    End Sub

    Private Sub Friend_Help_Key_NotifyIcon_Click(sender As Object, e As EventArgs) Handles Friend_Help_Key_NotifyIcon.Click
        ' In mode "A" only the size is restored and the current position is kept; otherwise the
        ' saved home position is restored too.
        If dtHelp_Key_After_Mode = "A" Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.Width = dtHelp_Key_Form_Width
            Me.Height = dtHelp_Key_Form_Height
        Else
            Me.Width = dtHelp_Key_Form_Width
            Me.Height = dtHelp_Key_Form_Height
            Me.Top = dtHelp_Key_Form_Top
            Me.Left = dtHelp_Key_Form_Left
        End If
        Friend_Help_Key_NotifyIcon.Visible = True
        Me.TopMost = True
        Me.Visible = True
    End Sub

    Private Sub Friend_Help_Key_Form_Max_Button_Click_1(sender As Object, e As EventArgs) Handles Friend_Help_Key_Form_Max_Button.Click
        ' This does the same as clicking the tray icon, so the two handlers must be kept in step.
        If dtHelp_Key_After_Mode = "A" Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.Width = dtHelp_Key_Form_Width
            Me.Height = dtHelp_Key_Form_Height
        Else
            Me.Width = dtHelp_Key_Form_Width
            Me.Height = dtHelp_Key_Form_Height
            Me.Top = dtHelp_Key_Form_Top
            Me.Left = dtHelp_Key_Form_Left
        End If
        Friend_Help_Key_NotifyIcon.Visible = True
        Me.TopMost = True
        Me.Visible = True
    End Sub

End Class
