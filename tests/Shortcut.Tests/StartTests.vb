Imports Friend_of_Shortcut

Public Class StartTests
    ''' <summary>
    ''' C1: after a trial setup (version section, option flags 0/0) the start shows the trial notice,
    ''' then the menu bar, with the trial limit (option 110) on; then the program's own quit path.
    ''' </summary>
    <Fact>
    Public Sub C1_Trial_Start_Shows_Notice_Then_Menu_Bar()
        Friend_Module_Registry.Friend_Module_Registry_Initilaize()
        Friend_Module_Table.dcProgram_Reg_Key_Version = Friend_Module_Table.dcProgram_key_Version
        Friend_Module_Table.dcProgram_Reg_Key_Number = Friend_Module_Table.dcProgram_key_Number
        Friend_Module_Registry.Friend_Module_Registry_Sub_Version_Save()
        Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Save()

        Dim notice As String = Nothing, menuShown As Boolean = False, trialLimit As Integer = -1
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not f.Visible Then Continue For
                                   If TypeOf f Is Friend_Messge_OK_Form Then
                                       notice = Friend_Module_Table.dsMsgDialog_Msg
                                       CType(f, Friend_Messge_OK_Form).Folder_Friend_Msg_OK_Button.PerformClick()
                                   ElseIf TypeOf f Is Friend_Menu_Form AndAlso Not menuShown Then
                                       menuShown = CType(f, Friend_Menu_Form).Friend_Menu_Index_Botton.Visible
                                       trialLimit = Friend_Module_Table.dtOption_Select_110
                                       Friend_Module_Table.dtMain_Form_Return = "TERM"
                                       f.Close()
                                   ElseIf TypeOf f Is Friend_Ended_Form Then
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Friend_of_Shortcut.My.MyProject.Forms.Friend_Main_Form.Show()
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do While trialLimit < 0 AndAlso sw.Elapsed.TotalSeconds < 60
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        t.Dispose()

        Assert.Contains("試用", notice)
        Assert.True(menuShown)
        Assert.Equal(1, trialLimit)
    End Sub
End Class
