''' <summary>
''' Shows a small topmost indicator form in the screen's top-left corner and keeps it open by
''' polling shared mode values on a timer until a closing mode appears. The load handler sizes and
''' colors the form and starts a one-second wait; each tick stops the timer, checks the modes, and
''' then either closes the form or re-arms at 700 ms. Under mode "O" it waits for menu mode
''' "SERVISE", and under mode "T" for end mode "TERM".
''' </summary>
Public Class Friend_Loading_Form

    Private Sub Folder_Friend_Loading_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '---------------------
        '     INITIALIZE
        '---------------------
        Me.Opacity = 100
        Me.TopMost = True
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font
        '
        Me.Width = 40
        Me.Height = 30
        ' Setting both size limits to the current size keeps the 40 by 30 box from being resized.
        Me.MaximumSize = Me.Size
        Me.MinimumSize = Me.Size
        Me.Top = 0
        Me.Left = 0
        '
        Select Case dtLoadlin_Form_Mode
            Case "O"c
        End Select
        Folder_Friend_Loading_Timer.Interval = 1000
        Folder_Friend_Loading_Timer.Enabled = True

    End Sub

    Private Sub Folder_Friend_Loading_Timer_Tick(sender As Object, e As EventArgs) Handles Folder_Friend_Loading_Timer.Tick

        ' The timer is stopped first so no tick fires during the check; only the re-arm at the end
        ' restarts it.
        Folder_Friend_Loading_Timer.Enabled = False

        Select Case dtLoadlin_Form_Mode

            Case "O"c
                Select Case dfMenu_Form_Mode
                    Case "SETUP"
                    Case "SETUP IND"
                    Case "SETUP END"
                    Case "START"
                    Case "START END"
                    Case "SERVISE"
                        Folder_Friend_Loading_Timer.Dispose()
                        Me.Close()
                        Me.Dispose()
                        Return
                    Case Else
                End Select

            Case "T"c

                Select Case dsEnded_Proc_Mode
                    Case "KAKUNOO"
                    Case "SAVE"
                    Case "ENDED"
                    Case "TERM"
                        Folder_Friend_Loading_Timer.Dispose()
                        Me.Close()
                        Me.Dispose()
                        Return
                    Case Else
                End Select

            Case Else

        End Select

        Folder_Friend_Loading_Timer.Interval = 700
        Folder_Friend_Loading_Timer.Enabled = True

    End Sub

End Class
