' Two hover handlers, for the delete and hold colour group boxes, each record which box was
' hovered in a shared string and restart the shared message timer.
Option Explicit On
Option Strict On

Partial Public Class Friend_Option_Color_Form
    Inherits System.Windows.Forms.Form

    '常用顏色刪除
    Private Sub Friend_Color_GroupBox_Color_Delete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Friend_Color_GroupBox_Color_Delete.MouseHover

        ' Turning the timer off before turning it back on restarts its countdown, so a new hover
        ' resets the delay.
        Friend_Tool_Msg_Timer.Enabled = False

        dtTool_Mouse_Select = "Friend_Color_GroupBox_Color_Delete_MouseHover"

        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    '常用顏色保留
    Private Sub Friend_Color_GroupBox_Color_Hold_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Friend_Color_GroupBox_Color_Hold.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False

        ' Same restart as the delete handler; only the recorded string differs.
        dtTool_Mouse_Select = "Friend_Color_GroupBox_Color_Hold_MouseHover"

        Friend_Tool_Msg_Timer.Interval = CInt(dtTool_Msg_Interval_Time)
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

End Class
