''' <summary>
''' Shows short text messages in a small borderless-looking strip whose position, width and text are
''' set from shared dt-prefixed fields, and queues further messages in the dtTool_Data array. A
''' caller fills dtTool_Msg, dtTool_Msg_Top, dtTool_Msg_Left, dtTool_Msg_Width and
''' dtTool_Msg_Request, then calls Friend_Tool_Messages_Control. The timer tick shows the next
''' queued message or hides the form when the queue is empty. Clicking the button or picture
''' dismisses the current message early. The dtTool_Wait flag is shared by these paths as a busy
''' marker: "W" means free, "M" means held by the control method and "T" means held by the tick.
''' </summary>
Public Class Friend_Tool_Message_Form

    Private Sub Friend_Tool_Message_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Mode stays "INIT" while the slots are reset and becomes "OPEN" once they are ready.
        dtTool_Msg_Mode = "INIT"
        Friend_Tool_Msg_Button.BackColor = Color.Black
        Friend_Tool_Msg_Button.ForeColor = Color.White

        ' Top 0, Left -1, Width 1 and a blank caption make up the hidden state, which every
        ' dismiss path repeats.
        Me.Top = 0
        Me.Left = -1
        Me.Width = 1
        Friend_Tool_Msg_Button.Text = " "

        ' A setting below 2 would give zero or negative display time, so it falls back to 5.
        If dtOption_Select_20 < 2 Then
            dtOption_Select_20 = 5
        End If

        ' Setting 3 gives (3-1)*1000 = 2000 ms, or 4000 ms for an "L" request; the default 5 gives
        ' 4000 ms.
        dtTool_Msg_Time = (dtOption_Select_20 - 1) * 1000
        dtTool_Msg_Wait_Timer = 100

        Friend_Tool_Msg_Timer.Enabled = False

        ' Slots are indexed from 0, so loop value n clears element n-1.
        For dtTool_Msg_Loop = 1 To dtTool_Msg_Max_Entry
            dtTool_Data(dtTool_Msg_Loop - 1).Status = "N"c
            dtTool_Data(dtTool_Msg_Loop - 1).Top = 0
            dtTool_Data(dtTool_Msg_Loop - 1).Left = 0
            dtTool_Data(dtTool_Msg_Loop - 1).Width = 0
            dtTool_Data(dtTool_Msg_Loop - 1).Msg = ""
        Next

        dtTool_Msg_Mode = "OPEN"
        dtTool_Msg_Entry = 0
        dtTool_Wait = "W"c

        ' The first tick comes after a minute; with an empty queue it only re-hides and idles for
        ' 120000 ms.
        Friend_Tool_Msg_Timer.Interval = 60000
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Public Sub Friend_Tool_Messages_Control()

        ' Spins in 100 ms sleeps until no other path holds the flag, then claims it with "M".
        Do Until dtTool_Wait = "W"
            Threading.Thread.Sleep(dtTool_Msg_Wait_Timer)
        Loop
        dtTool_Wait = "M"c

        Friend_Tool_Msg_Timer.Stop()
        Friend_Tool_Msg_Timer.Enabled = False

        ' With nothing queued, the message is shown at once and replaces any message already on
        ' screen.
        If dtTool_Msg_Entry = 0 Then

            Me.Top = dtTool_Msg_Top
            Me.Left = dtTool_Msg_Left
            Me.Width = dtTool_Msg_Width + 50
            Friend_Tool_Msg_Button.Text = dtTool_Msg

            Select Case dtTool_Msg_Request
                Case "L"c
                    Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Time * 2
                Case Else
                    Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Time
            End Select

            Me.TopMost = True

        Else

            ' When all dtTool_Msg_Max_Entry slots are full, the new message is discarded without
            ' notice.
            If dtTool_Msg_Entry < dtTool_Msg_Max_Entry Then
                dtTool_Msg_Entry += 1
                dtTool_Data(dtTool_Msg_Entry - 1).Status = dtTool_Msg_Request
                dtTool_Data(dtTool_Msg_Entry - 1).Top = dtTool_Msg_Top
                dtTool_Data(dtTool_Msg_Entry - 1).Left = dtTool_Msg_Left
                dtTool_Data(dtTool_Msg_Entry - 1).Width = dtTool_Msg_Width + 50
                dtTool_Data(dtTool_Msg_Entry - 1).Coll_Proc = dtTool_Msg_Call_Proc
                dtTool_Data(dtTool_Msg_Entry - 1).Msg = dtTool_Msg
                ' A 100 ms interval lets the tick take the queued entry almost at once.
                Friend_Tool_Msg_Timer.Interval = 100
            End If

        End If

        ' Clearing the request fields and releasing the flag leaves the shared fields ready for
        ' the next caller.
        dtTool_Msg_Call_Proc = ""
        dtTool_Wait = "W"c
        dtTool_Msg_Request = "N"c
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Tool_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Timer.Tick

        ' Same spin-and-claim as the control method, with "T" as the marker.
        Do Until dtTool_Wait = "W"
            Threading.Thread.Sleep(dtTool_Msg_Wait_Timer)
        Loop
        dtTool_Wait = "T"c

        Friend_Tool_Msg_Timer.Stop()
        Friend_Tool_Msg_Timer.Enabled = False

        If dtTool_Msg_Entry > 0 Then

            Me.TopMost = True

            dtTool_Msg_Loop = 1

            Me.Top = dtTool_Data(dtTool_Msg_Loop - 1).Top
            Me.Left = dtTool_Data(dtTool_Msg_Loop - 1).Left
            Me.Width = dtTool_Data(dtTool_Msg_Loop - 1).Width
            Friend_Tool_Msg_Button.Text = dtTool_Data(dtTool_Msg_Loop - 1).Msg

            Select Case dtTool_Data(dtTool_Msg_Loop - 1).Status
                Case "L"c
                    Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Time * 2
                Case Else
                    Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Time
            End Select

            ' Moves each later entry down one slot so element 0 holds the next message; this reads
            ' element dtTool_Msg_Entry.
            For dtTool_Msg_Loop = 1 To dtTool_Msg_Entry
                dtTool_Data(dtTool_Msg_Loop - 1) = dtTool_Data(dtTool_Msg_Loop)
            Next
            dtTool_Msg_Entry -= 1

            dtTool_Wait = "W"c

            Friend_Tool_Msg_Timer.Enabled = True

        Else

            ' When the queue is empty, the form is hidden and the next check waits two minutes.
            Me.Top = 0
            Me.Left = -1
            Me.Width = 1
            Friend_Tool_Msg_Button.Text = " "
            dtTool_Wait = "W"c
            Friend_Tool_Msg_Timer.Interval = 120000
            Friend_Tool_Msg_Timer.Enabled = True

        End If

        ' Cleared on every tick, so the form does not stay above other windows between ticks.
        Me.TopMost = False

    End Sub

    Private Sub Friend_Tool_Msg_Button_Click(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Button.Click

        ' Dismisses the current message and lets the next tick, 100 ms later, show any queued
        ' entry.
        Friend_Tool_Msg_Timer.Stop()
        Friend_Tool_Msg_Timer.Enabled = False

        Me.Top = 0
        Me.Left = -1
        Me.Width = 1
        Friend_Tool_Msg_Button.Text = " "
        dtTool_Wait = "W"c
        Friend_Tool_Msg_Timer.Interval = 100
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Tool_Msg_PictureBox_Click(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_PictureBox.Click

        ' Gives the picture the same dismiss behaviour as the button.
        Friend_Tool_Msg_Timer.Stop()
        Friend_Tool_Msg_Timer.Enabled = False

        Me.Top = 0
        Me.Left = -1
        Me.Width = 1
        Friend_Tool_Msg_Button.Text = " "
        dtTool_Wait = "W"c
        Friend_Tool_Msg_Timer.Interval = 100
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

End Class
