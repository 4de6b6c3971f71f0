''' <summary>
''' A small tooltip window that shows short messages passed in through shared dt* globals.
''' Friend_Tool_Messages_Control shows a message at once when the entry count is zero; otherwise it
''' stores the message in dtTool_Data. Each timer tick shows slot 0, shifts the stored entries down,
''' and hides the window once no entries remain. Clicking the button or the picture hides the
''' current message and lets the next tick run 100 ms later. Each handler waits until dtTool_Wait is
''' "W" before touching the timer or the entries.
''' </summary>
Public Class Friend_Tool_Message_Form
    Private Sub Friend_Tool_Message_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtTool_Mag_Mode = "INIT"
        Friend_Tool_Msg_Button.BackColor = Color.Black
        Friend_Tool_Msg_Button.ForeColor = Color.White
        Me.Top = 0
        Me.Left = -1
        Me.Width = 1
        Me.Text = "Friend_of_Filer_ToolTip(" & dtProgram_Process_ID & ")"
        Friend_Tool_Msg_Button.Text = " "
        ' Values below 2 are replaced by 5; for example, 5 gives (5 - 1) * 1000 = 4000 ms per
        ' message.
        If dtOption_Select_20 < 2 Then
            dtOption_Select_20 = 5
        End If
        dtTool_Mag_Time = (dtOption_Select_20 - 1) * 1000
        dtTool_Mag_Wait_Timer = 200
        Friend_Tool_Msg_Timer.Enabled = False
        ' The loop runs 1 to dtTool_Msg_Max_Entry but indexes loop - 1, so slots 0 to Max - 1 are
        ' reset.
        For dtTool_Msg_Loop = 1 To dtTool_Msg_Max_Entry
            dtTool_Data(dtTool_Msg_Loop - 1).Status = "N"
            dtTool_Data(dtTool_Msg_Loop - 1).Top = 0
            dtTool_Data(dtTool_Msg_Loop - 1).Left = 0
            dtTool_Data(dtTool_Msg_Loop - 1).Width = 0
            dtTool_Data(dtTool_Msg_Loop - 1).Msg = ""
        Next dtTool_Msg_Loop
        dtTool_Mag_Mode = "OPEN"
        dtTool_Mag_Entry = 0
        ' Until the first message arrives, the tick only polls once a minute.
        Friend_Tool_Msg_Timer.Interval = 60000
        Friend_Tool_Msg_Timer.Enabled = True
        dtTool_Wait = "W"
    End Sub

    Public Sub Friend_Tool_Messages_Control()

        ' The wait sleeps in steps of dtTool_Mag_Wait_Timer (200 ms) and only ends when another
        ' handler sets dtTool_Wait back to "W".
        While dtTool_Wait <> "W"
            Threading.Thread.Sleep(dtTool_Mag_Wait_Timer)
        End While

        ' "M" marks this method as busy, so the tick and the click handlers wait for it.
        dtTool_Wait = "M"

        Friend_Tool_Msg_Timer.Stop()
        Friend_Tool_Msg_Timer.Enabled = False
        ' The message is shown directly and the entry count stays at zero; the tick then fires
        ' after dtTool_Mag_Time.
        If dtTool_Mag_Entry = 0 Then
            Me.Top = dtTool_Mag_Top
            Me.Left = dtTool_Msg_Left
            Me.Width = dtTool_Msg_Width + 50
            Friend_Tool_Msg_Button.Text = dtTool_Mag
            Friend_Tool_Msg_Timer.Interval = dtTool_Mag_Time
            Me.TopMost = True
        Else
            ' Once the stored entries reach dtTool_Msg_Max_Entry, the new message is dropped and
            ' only the short 100 ms tick is scheduled.
            If dtTool_Mag_Entry < dtTool_Msg_Max_Entry Then
                dtTool_Mag_Entry += 1
                dtTool_Data(dtTool_Mag_Entry - 1).Top = dtTool_Mag_Top
                dtTool_Data(dtTool_Mag_Entry - 1).Left = dtTool_Msg_Left
                ' Each stored width gets the same 50-pixel margin as a message shown directly.
                dtTool_Data(dtTool_Mag_Entry - 1).Width = dtTool_Msg_Width + 50
                dtTool_Data(dtTool_Mag_Entry - 1).Coll_Proc = dtTool_Msg_Call_Proc
                dtTool_Data(dtTool_Mag_Entry - 1).Msg = dtTool_Mag
                Friend_Tool_Msg_Timer.Interval = 100
            Else
                Friend_Tool_Msg_Timer.Interval = 100
            End If
        End If
        ' This is cleared so the next caller starts with no procedure name.
        dtTool_Msg_Call_Proc = ""
        dtTool_Wait = "W"
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    Private Sub Friend_Tool_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Timer.Tick

        While dtTool_Wait <> "W"
            Threading.Thread.Sleep(dtTool_Mag_Wait_Timer)
        End While

        dtTool_Wait = "T"
        Friend_Tool_Msg_Timer.Stop()
        Friend_Tool_Msg_Timer.Enabled = False
        ' Slot 0 is always shown first; the loop then moves entry i into slot i - 1 for i from 1
        ' to the entry count.
        If dtTool_Mag_Entry > 0 Then
            Me.TopMost = True
            dtTool_Msg_Loop = 1
            Me.Top = dtTool_Data(dtTool_Msg_Loop - 1).Top
            Me.Left = dtTool_Data(dtTool_Msg_Loop - 1).Left
            Me.Width = dtTool_Data(dtTool_Msg_Loop - 1).Width
            Friend_Tool_Msg_Button.Text = dtTool_Data(dtTool_Msg_Loop - 1).Msg

            For dtTool_Msg_Loop = 1 To dtTool_Mag_Entry
                dtTool_Data(dtTool_Msg_Loop - 1) = dtTool_Data(dtTool_Msg_Loop)
            Next dtTool_Msg_Loop
            dtTool_Mag_Entry -= 1
            dtTool_Wait = "W"
            Friend_Tool_Msg_Timer.Interval = dtTool_Mag_Time
            Friend_Tool_Msg_Timer.Enabled = True
            Call My.Forms.Friend_Main_Filer_Form.Friend_Main_Short_Msg_Topmost()
        Else
            ' The window hides by shrinking to 1 pixel wide at Left -1 and is then checked every
            ' two minutes.
            Me.Top = 0
            Me.Left = -1
            Me.Width = 1
            Friend_Tool_Msg_Button.Text = " "
            dtTool_Wait = "W"
            Friend_Tool_Msg_Timer.Interval = 120000
            Friend_Tool_Msg_Timer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The click drops the current message, and 100 ms later the tick shows the next stored entry
    ''' or hides the window.
    ''' </summary>
    Private Sub Friend_Tool_Msg_Button_Click(sender As Object, e As EventArgs) Handles Friend_Tool_Msg_Button.Click
        While dtTool_Wait <> "W"
            Threading.Thread.Sleep(dtTool_Mag_Wait_Timer)
        End While
        Friend_Tool_Msg_Timer.Stop()
        Friend_Tool_Msg_Timer.Enabled = False
        Me.Top = 0
        Me.Left = -1
        Me.Width = 1
        Friend_Tool_Msg_Button.Text = " "
        dtTool_Wait = "W"
        Friend_Tool_Msg_Timer.Interval = 100
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Tool_PictureBox_Click(sender As Object, e As EventArgs) Handles Friend_Tool_PictureBox.Click
        While dtTool_Wait <> "W"
            Threading.Thread.Sleep(dtTool_Mag_Wait_Timer)
        End While
        Friend_Tool_Msg_Timer.Stop()
        Friend_Tool_Msg_Timer.Enabled = False
        Me.Top = 0
        Me.Left = -1
        Me.Width = 1
        Friend_Tool_Msg_Button.Text = " "
        dtTool_Wait = "W"
        Friend_Tool_Msg_Timer.Interval = 100
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub
End Class
