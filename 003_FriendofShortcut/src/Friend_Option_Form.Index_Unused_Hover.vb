' Ten hover handlers on the options form all follow one pattern: stop the shared message timer,
' store a key string in the shared field dtTool_Mouse_Select, reload the interval from
' dtTool_Msg_Interval_Time, and start the timer again. Every handler writes the same field and
' drives the same timer, so the most recent hover decides the stored key and restarts the delay.
' The key each handler stores is the literal text of its own method name.
Partial Public Class Friend_Option_Form
    Inherits System.Windows.Forms.Form

#Region "提示訊息"

    Private Sub Friend_Option_GroupBox_Index_2_W_Size_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Index_2_W_Size.MouseHover
        ' Disabling first drops any countdown still running from an earlier hover, so the timer
        ' cannot tick on the old delay after the key below has been replaced.
        Friend_Tool_Msg_Timer.Enabled = False
        ' The key is written before the timer restarts, so it is already in place when the next
        ' tick can occur.
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Index_2_W_Size_MouseHover"
        ' The interval is read again on every hover, so a change to dtTool_Msg_Interval_Time takes
        ' effect on the next hover without other code touching the timer.
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        ' Re-enabling starts the delay from zero: hovering control A, then control B before the
        ' delay ends, leaves only B's key and one full delay counted from B's hover.
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Option_GroupBox_Index_2_ALL_Update_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Index_2_ALL_Update.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Index_2_ALL_Update_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Index_ALL_Update_CheckBox_MouseHover(sender As Object, e As EventArgs) Handles Friend_Index_ALL_Update_CheckBox.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Index_ALL_Update_CheckBox_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Option_GroupBox_Index_2_Font_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Index_2_Font.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Index_2_Font_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Option_GroupBox_Unused_Index_Size_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Unused_Index_Size.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Unused_Index_Size_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Each literal stays distinct per control; two handlers storing the same text would leave
    ''' identical values in the shared field.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Unused_Index_Mode_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Unused_Index_Mode.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Unused_Index_Mode_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Option_GroupBox_Unused_Index_Text_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Unused_Index_Text.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Unused_Index_Text_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Option_GroupBox_Unused_Index_Color_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Unused_Index_Color.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Unused_Index_Color_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    Private Sub Friend_Option_GroupBox_Unused_Index_Icon_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Unused_Index_Icon.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Unused_Index_Icon_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Any new hover target added to this region needs the same stop, store, reload, start order to
    ''' keep the restart behaviour.
    ''' </summary>
    Private Sub Friend_Option_GroupBox_Unused_Index_Image_MouseHover(sender As Object, e As EventArgs) Handles Friend_Option_GroupBox_Unused_Index_Image.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Option_GroupBox_Unused_Index_Image_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True
    End Sub

#End Region

End Class
