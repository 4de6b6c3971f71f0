''' <summary>
''' Shows a top-most closing window that stores registration data before the program ends, driven by
''' states in the shared dsEnded_Proc_Mode. Load fills the labels and, when dtOption_Select_00 is 0,
''' starts Friend_Ended_Msg_Timer, whose tick shows a second message before setting KAKUNOO;
''' otherwise Load sets KAKUNOO at once. Friend_Ended_Init_Timer then steps KAKUNOO to ENDED
''' (running every save call), ENDED to TERM, and at TERM starts Friend_Ended_Close_Timer instead of
''' re-arming. The close tick sets TERM in dfMenu_Form_Mode, then closes and disposes the form.
''' </summary>
Public Class Friend_Ended_Form

    Private Sub Friend_Ended_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        '  フォームの画面設定
        '
        Me.Opacity = 100
        Me.TopMost = True
        Me.Top = 0
        Me.Left = 40
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font
        '
        '　タイトル・メッセージの設定
        '
        Me.Friend_Ended_Version_Label.Text = dcProgram_Msg_Title
        Me.Friend_Ended_Msg_Title_Label.Text = "【ソフト名称】" & _
                                      "ショートカットの友     Friend of Shortcut " & vbCrLf & _
                                      "【　用　途　】インデックス型ランチャー"
        ' The version suffix joins the first four option selections, e.g. values 1, 0, 2, 0 give
        ' "_1020".
        Me.Friend_Ended_Msg_Label.Text = _
                                      "・本アプリを終了します。" & vbCrLf & _
                                      "・不具合や改善点がありましたらご連絡ください。" & vbCrLf & _
                                      "・ご連絡時はVersion情報の記載をお忘れなく、よろしくお願いします。" & vbCrLf & vbCrLf & _
                                      "  コンピュータ　: " & dcProgram_Host_Name & vbCrLf & _
                                      "  ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                                      "　 Friend of Shortcut  Version " & dcProgram_Version & "-" & dcProgram_Revision & _
                                      " (" & dcProgram_key_Version & "." & dcProgram_key_Number _
                                       & "_" & dtOption_Select_00 _
                                       & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "
        Me.Friend_Ended_Copyright_Label.Text = dcProgram_Copyright & "    " & dcProgram_Mail
        dsEnded_Proc_Mode = "OPEN"
        ' Only value 1 shrinks the form to a 450 by 30 strip; any other value keeps the designer
        ' size.
        Select Case dtOption_Select_23
            Case 1
                Me.Height = 30
                Me.Width = 450
        End Select
        ' With 0 the timings are 3 s to the message, 3 s to saving, then 1 s, 1 s and 3 s to
        ' closing, about 11 s plus save time; otherwise saving starts after 1 s and the form
        ' closes after about 4 s.
        If dtOption_Select_00 = 0 Then
            Friend_Ended_Msg_Timer.Interval = 3000
            Friend_Ended_Msg_Timer.Enabled = True
        Else
            dsEnded_Proc_Mode = "KAKUNOO"
            dsEnded_Form_Title = "Friend of Shortcut 登録情報の格納を実行します。！！"
            Friend_Ended_Title_Msg()
            ' 画面表示
            System.Windows.Forms.Application.DoEvents()
            Friend_Ended_Init_Timer.Interval = 1000
            Friend_Ended_Init_Timer.Enabled = True
        End If
    End Sub
    ' タイトルメッセージの表示
    Private Sub Friend_Ended_Title_Msg()
        Me.Friend_Ended_Version_Label.Text = dsEnded_Form_Title
    End Sub
    Private Sub Friend_Ended_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Ended_Msg_Timer.Tick
        ' Disabling first makes this tick one-shot.
        Friend_Ended_Msg_Timer.Enabled = False
        '
        '　メッセージの表示
        '
        Me.Friend_Ended_Msg_Label.Text = "ご利用頂きありがとうございます。" & vbCrLf & _
                                         "試用中のため一部の機能が利用できません。" & vbCrLf & _
                                         "気に入って頂けたらライセンスのご購入をお願いします。" & vbCrLf & vbCrLf & _
                                         "　コンピュータ　: " & dcProgram_Host_Name & vbCrLf & _
                                         "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                                         "　 Friend of Shortcut  Version " & dcProgram_Version & "-" & dcProgram_Revision & _
                                      " (" & dcProgram_key_Version & "." & dcProgram_key_Number _
                                       & "_" & dtOption_Select_00 _
                                       & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "
        dsEnded_Form_Title = " Friend of Shortcut 登録情報の格納を実行します。！！"
        Friend_Ended_Title_Msg()
        ' 画面表示
        System.Windows.Forms.Application.DoEvents()
        dsEnded_Proc_Mode = "KAKUNOO"
        Friend_Ended_Init_Timer.Interval = 3000
        Friend_Ended_Init_Timer.Enabled = True
    End Sub
    Private Sub Friend_Ended_Init_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Ended_Init_Timer.Tick
        ' Disabled at once so a long save is not interrupted by another tick; the timer is
        ' re-armed below for the next state.
        Friend_Ended_Init_Timer.Enabled = False
        Select Case dsEnded_Proc_Mode
            Case "KAKUNOO"
                dsEnded_Proc_Mode = "SAVE"
                dsEnded_Form_Title = "Friend of Shortcut 登録情報の格納中 ！！"
                ' Pumping messages after the title change lets the new text paint before the save
                ' calls block the UI thread.
                Friend_Ended_Title_Msg()
                ' 画面表示
                System.Windows.Forms.Application.DoEvents()
                ' 格納の実行
                dcProgram_Index_Proc_Mode = "Mast"
                ' The same copy and save pair runs twice, with dcProgram_Index_Proc_Mode set to
                ' Mast and then Windows just before each pair, so that order must be kept.
                Friend_Module_Master_Param_Copy()
                Friend_Module_Master_Param_Save()
                dcProgram_Index_Proc_Mode = "Windows"
                Friend_Module_Master_Param_Copy()
                Friend_Module_Master_Param_Save()
                Friend_Module_History_File_Output()
                Friend_Module_History_Master_Data_Read()
                Friend_Module_History_Master_Data_Delete()
                Friend_Module_History_Master_Data_Save()
                Friend_Module_Icon_Param_File_Copy()
                Friend_Module_Icon_Param_Save()
                dsEnded_Form_Title = "Friend of Shortcut 登録情報の格納が終了しました。！！"
                ' タイトルメッセージの変更
                Friend_Ended_Title_Msg()
                ' 画面表示
                System.Windows.Forms.Application.DoEvents()
                ' Set only after every save call returns, so the step toward closing starts at the
                ' next tick.
                dsEnded_Proc_Mode = "ENDED"
            Case "ENDED"
                dsEnded_Proc_Mode = "TERM"
            Case "TERM"
                If dtOption_Select_00 = 0 Then
                    Friend_Ended_Close_Timer.Interval = 3000
                    Friend_Ended_Close_Timer.Enabled = True
                Else
                    '
                    ' フォームを閉じる処理
                    '
                    Friend_Ended_Close_Timer.Interval = 1000
                    Friend_Ended_Close_Timer.Enabled = True
                End If
                ' Returning here skips the re-arm below, so this timer stops and only the close
                ' timer remains.
                Exit Sub
        End Select
        Friend_Ended_Init_Timer.Interval = 1000
        Friend_Ended_Init_Timer.Enabled = True
    End Sub
    Private Sub Friend_Ended_Close_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Ended_Close_Timer.Tick
        Friend_Ended_Close_Timer.Enabled = False
        Me.TopMost = False
        ' Writes TERM to the shared menu mode as well as this form's mode before closing.
        dfMenu_Form_Mode = "TERM"
        dsEnded_Proc_Mode = "TERM"
        Me.Close()
        Me.Dispose()
    End Sub
End Class
