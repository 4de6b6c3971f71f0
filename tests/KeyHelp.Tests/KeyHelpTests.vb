Imports System.Reflection
Imports Friend_of_Shortcut_Key_Help

Public Class KeyHelpTests
    ''' <summary>
    ''' Shows the form and pumps queued messages once, so its start-up placement and tray icon are
    ''' in place before a test reads them.
    ''' </summary>
    Private Shared Function Open() As Friend_Help_Key_Form
        Dim f As New Friend_Help_Key_Form()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Raises a protected or private event method (OnMouseDown, NotifyIcon's OnClick) as a user's input would.
    Private Shared Sub Raise(target As Object, name As String, e As EventArgs)
        ' Picks the overload whose single parameter has e's runtime type, public or not; if none
        ' matches, GetMethod yields Nothing and the Invoke call throws.
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    <Fact>
    Public Sub Shows_Four_Tabs_Docked_Bottom_Right_On_Top()
        Dim f = Open()
        Assert.Equal(4, f.TabControl1.TabCount)
        ' Each of the six labels must begin with two spaces followed by a full-width less-than
        ' sign.
        Assert.All({f.Label2, f.Label3, f.Label4, f.Label5, f.Label11, f.Label12}, Sub(l) Assert.StartsWith("  ＜", l.Text))
        Assert.True(f.TopMost)
        Assert.True(f.Friend_Help_Key_NotifyIcon.Visible)
        Dim rc = Screen.PrimaryScreen.WorkingArea
        Assert.Equal(rc.Width - f.Width, f.Left)
        ' The form sits flush right with its bottom 56 pixels above the working area's bottom: a
        ' working height of 1040 and a form height of 400 give a Top of 584.
        Assert.Equal(rc.Height - f.Height - 56, f.Top)
        f.Close()
    End Sub

    <Fact>
    Public Sub Dragging_The_Move_Button_Moves_The_Form()
        Dim f = Open()
        Dim x = f.Left, y = f.Top
        ' Press at (10, 10), then move to (-90, 30): the form shifts by the pointer's offset from
        ' the press point, -100 across and +20 down.
        Raise(f.Friend_Help_Key_Form_Non_Button, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(f.Friend_Help_Key_Form_Non_Button, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, -90, 30, 0))
        Assert.Equal(x - 100, f.Left)
        Assert.Equal(y + 20, f.Top)
        f.Close()
    End Sub

    <Fact>
    Public Sub Shrinks_To_A_Strip_And_Restores_On_Top()
        Dim f = Open()
        Dim h = f.Height, t = f.Top
        f.Friend_Help_Key_Form_Mini_Button.PerformClick()
        Assert.Equal(56, f.Height)
        Assert.Equal(290, f.Width)
        ' The strip is 290 by 56 and sits three strip heights, 168 pixels, above
        ' dcWindows_Max_Height.
        Assert.Equal(f.dcWindows_Max_Height - 56 * 3, f.Top)
        f.Friend_Help_Key_Form_Max_Button.PerformClick()
        Assert.Equal(h, f.Height)
        Assert.Equal(t, f.Top)
        Assert.True(f.TopMost)
        f.Friend_Help_Key_Form_Mini_Button.PerformClick()
        ' Clicking the tray icon restores a shrunk form just as the Max button does, and keeps it
        ' topmost.
        Raise(f.Friend_Help_Key_NotifyIcon, "OnClick", EventArgs.Empty)
        Assert.Equal(h, f.Height)
        Assert.True(f.TopMost)
        f.Close()
    End Sub

    <Fact>
    Public Sub Hides_To_Tray_And_The_Tray_Click_Restores()
        Dim f = Open()
        f.Friend_Help_Key_Form_Taskber_Button.PerformClick()
        Assert.False(f.Visible)
        Assert.True(f.Friend_Help_Key_NotifyIcon.Visible)
        Raise(f.Friend_Help_Key_NotifyIcon, "OnClick", EventArgs.Empty)
        Assert.True(f.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub Close_Removes_The_Tray_Icon_And_Ends()
        Dim f = Open()
        f.Friend_Help_Key_Form_Close_Button.PerformClick()
        ' Closing clears the icon and disposes the form.
        Assert.Null(f.Friend_Help_Key_NotifyIcon.Icon)
        Assert.True(f.IsDisposed)
    End Sub
End Class
