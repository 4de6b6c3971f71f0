' Shows short messages one at a time in a small strip at caller-given coordinates, using one timer
' both to end the current message and to show the next queued one. Friend_Short_Msg_Control takes
' its input from shared variables such as dtShort_Msg, dtShort_Msg_Top and dtShort_Msg_WTime. It
' shows the message at once when dtShort_Msg_Entry is zero and queues it in dtShort_Data
' otherwise. The timer tick shows and removes the head entry, or parks the form when nothing is
' queued. The shared dtShort_Wait flag keeps the control call and the tick from running together:
' "W" means idle.
Imports System.Threading
Public Class Friend_Short_Msg_Form
    Private Sub Friend_Msg_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        dtShort_Msg_Mode = "INIT"
        Friend_Msg_Button.BackColor = dtOption_Color_Form_Color
        Friend_Msg_Button.ForeColor = dtOption_Color_Form_Font
        Top = 0
        Left = -1
        Width = 1
        Friend_Msg_Button.Text = " "
        ' A setting below 2 is replaced by 5, so the display time becomes (5 - 1) * 1000 = 4000
        ' ms; a setting of 3 gives 2000 ms.
        If dtOption_Select_20 < 2 Then
            dtOption_Select_20 = 5
        End If
        dtShort_Msg_Time = (dtOption_Select_20 - 1) * 1000
        dtShort_Msg_Wait_Timer = 100
        Friend_Short_Msg_Timer.Enabled = False
        For dtShort_Msg_Loop = 1 To dtShort_Msg_Max_Entry
            dtShort_Data(dtShort_Msg_Loop - 1).Status = "N"c
            dtShort_Data(dtShort_Msg_Loop - 1).WTime = "N"c
            dtShort_Data(dtShort_Msg_Loop - 1).Top = 0
            dtShort_Data(dtShort_Msg_Loop - 1).Left = 0
            dtShort_Data(dtShort_Msg_Loop - 1).Width = 0
            dtShort_Data(dtShort_Msg_Loop - 1).Msg = ""
        Next
        dtShort_Msg_Mode = "OPEN"
        dtShort_Msg_Entry = 0
        ' The first tick comes after one minute, and finds an empty queue unless messages were
        ' added first.
        Friend_Short_Msg_Timer.Interval = 60000
        Friend_Short_Msg_Timer.Enabled = True
        dtShort_Wait = "W"c
    End Sub
    Public Sub Friend_Short_Msg_Control()
        ' Polls every dtShort_Msg_Wait_Timer ms (100) until the tick has released the flag.
        While dtShort_Wait <> "W"
            Thread.Sleep(dtShort_Msg_Wait_Timer)
        End While
        dtShort_Wait = "M"c
        ' The timer is stopped before the queue or window changes, then re-enabled at the end with
        ' the new interval.
        Friend_Short_Msg_Timer.Stop()
        Friend_Short_Msg_Timer.Enabled = False
        If dtShort_Msg_Entry = 0 Then
            Top = dtShort_Msg_Top
            Left = dtShort_Msg_Left
            Width = dtShort_Msg_Width + 50
            Friend_Msg_Button.Text = dtShort_Msg
            ' WTime "N" uses the normal duration; any other value triples it, so 4000 becomes
            ' 12000 ms.
            Select Case dtShort_Msg_WTime
                Case "N"c
                    Friend_Short_Msg_Timer.Interval = CInt(dtShort_Msg_Time)
                Case Else
                    Friend_Short_Msg_Timer.Interval = dtShort_Msg_Time * 3
            End Select
            TopMost = True
        Else
            ' When the queue is already full, the message is dropped.
            If dtShort_Msg_Entry < dtShort_Msg_Max_Entry Then
                dtShort_Msg_Entry += 1
                dtShort_Data(dtShort_Msg_Entry - 1).Top = dtShort_Msg_Top
                dtShort_Data(dtShort_Msg_Entry - 1).Left = dtShort_Msg_Left
                dtShort_Data(dtShort_Msg_Entry - 1).Width = dtShort_Msg_Width
                dtShort_Data(dtShort_Msg_Entry - 1).Coll_Proc = dtShort_Msg_Call_Proc
                dtShort_Data(dtShort_Msg_Entry - 1).Msg = dtShort_Msg
                dtShort_Data(dtShort_Msg_Entry - 1).WTime = dtShort_Msg_WTime
                ' A short 100 ms interval lets the tick show the queued entry almost at once.
                Friend_Short_Msg_Timer.Interval = 100
            End If
        End If
        ' These fields are reset so the next caller starts with no caller name and normal
        ' duration.
        dtShort_Msg_Call_Proc = ""
        dtShort_Wait = "W"c
        dtShort_Msg_WTime = "N"c
        Friend_Short_Msg_Timer.Enabled = True
    End Sub
    Private Sub Friend_Short_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Short_Msg_Timer.Tick
        While dtShort_Wait <> "W"
            Thread.Sleep(dtShort_Msg_Wait_Timer)
        End While
        dtShort_Wait = "T"c
        Friend_Short_Msg_Timer.Stop()
        Friend_Short_Msg_Timer.Enabled = False
        If dtShort_Msg_Entry > 0 Then
            TopMost = True
            dtShort_Msg_Loop = 1
            Top = dtShort_Data(dtShort_Msg_Loop - 1).Top
            Left = dtShort_Data(dtShort_Msg_Loop - 1).Left
            Width = dtShort_Data(dtShort_Msg_Loop - 1).Width + 50
            Friend_Msg_Button.Text = dtShort_Data(dtShort_Msg_Loop - 1).Msg
            ' Runs the calling form's TopMost procedure after this form has set TopMost itself.
            Select Case dtShort_Data(dtShort_Msg_Loop - 1).Coll_Proc
                Case "Menu"
                    Friend_Menu_Form.Friend_Menu_TopMost_Proc()
                Case "Mente"
                    Folder_Mente_Form.Friend_Mente_TopMost_Proc()
            End Select
            Select Case dtShort_Data(dtShort_Msg_Loop - 1).WTime
                Case "N"c
                    Friend_Short_Msg_Timer.Interval = CInt(dtShort_Msg_Time)
                Case Else
                    Friend_Short_Msg_Timer.Interval = dtShort_Msg_Time * 3
            End Select
            ' Shifts every entry down one slot. With Entry = 3, slots 1 to 3 move to 0 to 2, then
            ' Entry becomes 2.
            For dtShort_Msg_Loop = 1 To dtShort_Msg_Entry
                dtShort_Data(dtShort_Msg_Loop - 1) = dtShort_Data(dtShort_Msg_Loop)
            Next
            dtShort_Msg_Entry -= 1
            dtShort_Wait = "W"c
            Friend_Short_Msg_Timer.Enabled = True
        Else
            ' An empty queue parks the form at Left -1 and Width 1, then checks again in two
            ' minutes.
            Top = 0
            Left = -1
            Width = 1
            Friend_Msg_Button.Text = " "
            dtShort_Wait = "W"c
            Friend_Short_Msg_Timer.Interval = 120000
            Friend_Short_Msg_Timer.Enabled = True
        End If
    End Sub
    Private Sub Friend_Short_Msg_Close_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Short_Msg_Close_Timer.Tick
        ' Sets the mode to TERM, disposes this timer, then closes and disposes the form.
        dtShort_Msg_Mode = "TERM"
        Friend_Short_Msg_Close_Timer.Stop()
        Friend_Short_Msg_Close_Timer.Enabled = False
        Friend_Short_Msg_Close_Timer.Dispose()
        Thread.Sleep(100)
        Me.Close()
        MyBase.Dispose()
    End Sub
End Class
