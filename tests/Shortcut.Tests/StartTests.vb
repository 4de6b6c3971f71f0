Imports Friend_of_Shortcut

Public Class StartTests
    Public Sub New()
        NewHome()
    End Sub

    ''' <summary>
    ''' C1: after a trial setup (version section, option flags 0/0) the start shows the trial notice,
    ''' then the menu bar, with the trial limit (option 110) on; then the program's own quit path.
    ''' </summary>
    <Fact>
    Public Sub C1_Trial_Start_Shows_Notice_Then_Menu_Bar()
        Dim menuShown As Boolean = False, trialLimit As Integer = -1
        Run(Function()
                Dim m = Shown(Of Friend_Menu_Form)()
                If m Is Nothing Then Return False
                menuShown = m.Friend_Menu_Index_Botton.Visible
                trialLimit = Friend_Module_Table.dtOption_Select_110
                Return True
            End Function,
            Quit)

        Assert.Contains("試用", Notice)
        Assert.True(menuShown)
        Assert.Equal(1, trialLimit)
    End Sub

    ''' <summary>C1: with no setup for this user (no version section), the start shows the not-set-up notice and ends.</summary>
    <Fact>
    Public Sub C1_Not_Set_Up_Start_Shows_Notice_Then_Ends()
        Friend_Module_Table.dcProgram_Reg_Key &= "_" & Guid.NewGuid().ToString("N")  ' the start reads a key no setup has written
        Run()
        Assert.Contains("初期設定が未実施です", Notice)
    End Sub
End Class
