''' <summary>
''' Queues short messages in a fixed-size shared array and shows them one at a time as the caption
''' of a top-most button window. Friend_Short_Msg_Control adds a message at the tail of the queue.
''' Each tick of Friend_Short_Msg_Timer shows the head entry, shifts the rest down and re-arms the
''' timer. The shared flag dtShort_Wait is "W" when no routine is changing the queue, so each
''' routine sleeps until it reads "W" and then claims it with its own letter. A separate close timer
''' sets the mode to TERM and closes the form.
''' </summary>
Public Class Friend_Short_Msg_Form

    Private Sub Friend_Filer_Msg_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtShort_Mag_Mode = "INIT"
        '--------------------------------------------------------------------
        Friend_Msg_Button.BackColor = dtOption_Color_Form_Color
        Friend_Msg_Button.ForeColor = dtOption_Color_Form_Font
        Me.Top = 0
        Me.Left = -1
        Me.Width = 1
        Me.Text = "Friend_of_Filer_Message(" & dtProgram_Process_ID & ")"
        Friend_Msg_Button.Text = " "

        ' Option values below 2 become 5, and each message stays on screen one second less than
        ' the option in seconds, e.g. 5 gives (5 - 1) * 1000 = 4000 ms.
        If dtOption_Select_20 < 2 Then
            dtOption_Select_20 = 5
        End If
        dtShort_Mag_Time = (dtOption_Select_20 - 1) * 1000
        dtShort_Mag_Wait_Timer = 300

        Friend_Short_Msg_Timer.Enabled = False
        ' Resets every queue slot before the mode becomes OPEN and the queue count starts at zero.
        For dtShort_Msg_Loop = 1 To dtShort_Msg_Max_Entry
            dtShort_Data(dtShort_Msg_Loop - 1).Status = "N"c
            dtShort_Data(dtShort_Msg_Loop - 1).Top = 0
            dtShort_Data(dtShort_Msg_Loop - 1).Left = 0
            dtShort_Data(dtShort_Msg_Loop - 1).Width = 0
            dtShort_Data(dtShort_Msg_Loop - 1).Msg = ""
        Next
        dtShort_Mag_Mode = "OPEN"
        dtShort_Mag_Entry = 0
        Friend_Short_Msg_Timer.Interval = 60000
        Friend_Short_Msg_Timer.Enabled = True
        dtShort_Wait = "W"
    End Sub
    Public Sub Friend_Short_Msg_Control()
        ' Sleeps in 300 ms steps until the queue is free.
        While dtShort_Wait <> "W"
            Threading.Thread.Sleep(dtShort_Mag_Wait_Timer)
        End While
        dtShort_Wait = "M"
        Friend_Short_Msg_Timer.Stop()
        Friend_Short_Msg_Timer.Enabled = False

        ' When the queue is full the new message is dropped, but the caller's procedure field is
        ' still cleared below.
        If dtShort_Mag_Entry < dtShort_Msg_Max_Entry Then
            dtShort_Mag_Entry += 1
            dtShort_Data(dtShort_Mag_Entry - 1).Top = dtShort_Mag_Top
            dtShort_Data(dtShort_Mag_Entry - 1).Left = dtShort_Msg_Left
            dtShort_Data(dtShort_Mag_Entry - 1).Width = dtShort_Msg_Width
            dtShort_Data(dtShort_Mag_Entry - 1).Coll_Proc = dtShort_Msg_Call_Proc
            dtShort_Data(dtShort_Mag_Entry - 1).Msg = dtShort_Mag
        End If
        dtShort_Msg_Call_Proc = ""
        dtShort_Wait = "W"
        ' A 100 ms interval makes the new message appear almost at once.
        Friend_Short_Msg_Timer.Interval = 100
        Friend_Short_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Short_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Short_Msg_Timer.Tick
        While dtShort_Wait <> "W"
            Threading.Thread.Sleep(dtShort_Mag_Wait_Timer)
        End While
        dtShort_Wait = "T"
        Friend_Short_Msg_Timer.Stop()
        Friend_Short_Msg_Timer.Enabled = False

        If dtShort_Mag_Entry > 0 Then
            Me.TopMost = True
            dtShort_Msg_Loop = 1
            Me.Top = dtShort_Data(dtShort_Msg_Loop - 1).Top
            Me.Left = dtShort_Data(dtShort_Msg_Loop - 1).Left
            Me.Width = dtShort_Data(dtShort_Msg_Loop - 1).Width + 50
            Friend_Msg_Button.Text = dtShort_Data(dtShort_Msg_Loop - 1).Msg
            ' Moves each entry down one slot, e.g. with 3 queued, slots 1 to 3 move to 0 to 2 and
            ' the count drops to 2.
            For dtShort_Msg_Loop = 1 To dtShort_Mag_Entry
                dtShort_Data(dtShort_Msg_Loop - 1) = dtShort_Data(dtShort_Msg_Loop)
            Next
            dtShort_Mag_Entry -= 1

            dtShort_Wait = "W"
            Friend_Short_Msg_Timer.Interval = dtShort_Mag_Time
            Friend_Short_Msg_Timer.Enabled = True
            Friend_Main_Filer_Form.Friend_Main_Short_Msg_Topmost()
        Else
            ' With nothing queued the window shrinks to 1 pixel wide at the left edge, and the
            ' queue is checked again every two minutes.
            Me.Top = 0
            Me.Left = -1
            Me.Width = 1
            Friend_Msg_Button.Text = " "

            dtShort_Wait = "W"
            Friend_Short_Msg_Timer.Interval = 120000
            Friend_Short_Msg_Timer.Enabled = True
        End If

    End Sub

    Private Sub Friend_Short_Msg_Close_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Short_Msg_Close_Timer.Tick
        dtShort_Mag_Mode = "TERM"
        Friend_Short_Msg_Close_Timer.Stop()
        Friend_Short_Msg_Close_Timer.Enabled = False
        Friend_Short_Msg_Close_Timer.Dispose()
        Threading.Thread.Sleep(100)
        Me.Close()
        Me.Dispose()

    End Sub

End Class
