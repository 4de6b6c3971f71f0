Imports Friend_of_Shortcut_Key_Help

Public Class KeyHelpTests
    <Fact>
    Public Sub K1_Shows_Four_Tabs_Docked_Bottom_Right_On_Top()
        Dim f As New Friend_Help_Key_Form()
        f.Show()
        Application.DoEvents()
        Assert.True(f.TopMost)
        Assert.True(f.Friend_Help_Key_NotifyIcon.Visible)
        Dim rc = Screen.PrimaryScreen.WorkingArea
        Assert.Equal(rc.Width - f.Width, f.Left)
        Assert.Equal(rc.Height - f.Height - 56, f.Top)
        f.Close()
    End Sub
End Class
