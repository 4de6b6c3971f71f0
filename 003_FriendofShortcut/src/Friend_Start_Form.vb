''' <summary>
''' Displays a startup window pinned near the top-left in the configured colors, then drives loading
''' through a chain of one-shot timers. Load arms a 1-second message timer, whose tick arms the init
''' timer. The init timer steps the shared dsStart_Proc_Mode from INIT to START to ENDED, re-arming
''' itself every 300 ms. The START step calls the module routines in a fixed order. The ended timer
''' sets the menu mode flag and closes the form.
''' </summary>
Public Class Friend_Start_Form
    Private Sub Friend_Start_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 40
        Me.TopMost = True

        dtIndex_Form_Proc_Mode = "Start"

        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font

        Start_Msg_Label_001.BackColor = dtOption_Color_Form_Color
        Start_Msg_Label_005.BackColor = dtOption_Color_Form_Color
        Start_Msg_Label_005.ForeColor = dtOption_Color_Form_Font
        Start_Msg_Label_006.BackColor = dtOption_Color_Form_Color
        Start_Msg_Label_006.ForeColor = dtOption_Color_Form_Font

        Start_Msg_Label.Text = ""
        Start_Copyright_Label.Text = ""

        Start_Msg_Label.Text = dcProgram_Msg_Title
        Start_Copyright_Label.Text = dcProgram_Copyright + "   " + dcProgram_Mail

        '最新バージョン
        Start_Version_Msg_Label.Text = ""

        ' A value of 1 shrinks the window to a 450x30 strip; 0 or any other value keeps the
        ' designed size.
        Select Case dtOption_Select_23
            Case 0
            Case 1
                Me.Height = 30
                Me.Width = 450
        End Select

        ' The loading work runs from timer ticks, so Load returns before any of the long routines
        ' start.
        Start_Msg_Timer.Interval = 1000
        Start_Msg_Timer.Enabled = True

        ' This seeds the state the init timer expects; without INIT, every tick falls to Case Else
        ' and re-arms indefinitely.
        dsStart_Proc_Mode = "INIT"

    End Sub

    Private Sub Start_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Start_Msg_Timer.Tick
        ' Each timer disables itself first, so it fires once per arming.
        Start_Msg_Timer.Enabled = False

        '最新バージョン
        Start_Version_Msg_Label.Text = dcProgram_Msg_Title
        Start_Msg_Label.Text = "Friend of Shortcut 登録情報の展開を開始します。！！"

        Start_Init_Timer.Interval = 1000
        Start_Init_Timer.Enabled = True

    End Sub
    Private Sub Start_Init_Timer_Tick(sender As Object, e As EventArgs) Handles Start_Init_Timer.Tick
        Start_Init_Timer.Enabled = False

        ' Each tick handles one stage and re-arms for the next, except ENDED, which passes control
        ' to the ended timer.
        Select Case dsStart_Proc_Mode
            Case "INIT"
                dsStart_Proc_Mode = "START"

                Start_Msg_Label.Text = "Friend of Shortcut 登録情報の展開を開始します。！！"

                Start_Init_Timer.Interval = 300
                Start_Init_Timer.Enabled = True
            Case "START"
                Start_Msg_Label.Text = "Friend of Shortcut 登録情報の展開中！！"
                '☆操作履歴テーブル作成
                Call Friend_Module_History_List_Make()

                'Windowsインデックステーブル作成
                dcProgram_Index_Proc_Mode = "Windows"
                ' READ is set again before each parameter read, with the index mode switching from
                ' Windows to Mast.
                dsStart_Proc_Mode = "READ"
                Call Friend_Module_MAster_Param_Read()
                Call Friend_Module_Windows_Index_All_Image_Check()

                'アプリケーションインデックステーブル作成
                dcProgram_Index_Proc_Mode = "Mast"
                dsStart_Proc_Mode = "READ"
                Call Friend_Module_MAster_Param_Read()

                Call Friend_Module_Program_Icon_Read()

                Call Friend_Module_Master_Param_Data_Check()
                Call Friend_Module_Master_Index_All_Image_Check()
                '①ユーザーインデックスワーク作成
                Call Friend_Module_Proc_Index_Copy()
                ' ENDED is set only after every routine has returned.
                dsStart_Proc_Mode = "ENDED"

                Start_Init_Timer.Interval = 300
                Start_Init_Timer.Enabled = True

            Case "ENDED"
                Start_Msg_Label.Text = "Friend of Shortcut 登録情報の展開が完了しました。！！"

                Start_Ended_Timer.Interval = 300
                Start_Ended_Timer.Enabled = True

            ' Any other mode, such as READ, is retried after 300 ms.
            Case Else
                Start_Init_Timer.Interval = 300
                Start_Init_Timer.Enabled = True

        End Select
    End Sub

    Private Sub Start_Ended_Timer_Tick(sender As Object, e As EventArgs) Handles Start_Ended_Timer.Tick
        Start_Ended_Timer.Enabled = False

        dfMenu_Form_Mode = "START END"
        dsStart_Proc_Mode = "CLOSE"

        Me.Close()
        MyBase.Dispose()

    End Sub

End Class
