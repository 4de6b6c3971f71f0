''' <summary>
''' Sets a shared key status and option flags from three entered codes, a trial choice or a cancel,
''' then shuts itself down through two one-second timers. The button handlers write
''' dcProgram_key_Status and the dtOption_Select flags and start the message timer. That timer reads
''' the status, shows a message dialog for a cancel or a trial, and then starts the close timer. The
''' close timer records "SETUP END" in dfMenu_Form_Mode and closes the form, so the two timers
''' always fire in that order.
''' </summary>
Public Class Friend_SetUp_Form

    Private Sub Friend_SetUp_Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        Setup_Vergion_Label.Text = dcProgram_Msg_Title
        Setup_Copyright_Label.Text = dcProgram_Copyright + "    " + dcProgram_Mail

        Setup_Password_Textbox_000.PasswordChar = "*"
        Setup_Password_Textbox_001.PasswordChar = "*"
        Setup_Password_Textbox_002.PasswordChar = "*"

        Setup_Password_Textbox_000.Text = ""
        Setup_Password_Textbox_001.Text = ""
        Setup_Password_Textbox_002.Text = ""

    End Sub

    ''' <summary>
    ''' Tests the boxes against three fixed combinations in turn. The first match sets the status to
    ''' "承認", sets the option flags and starts the message timer. The first combination leaves flag
    ''' 16 at 0, and the other two set it to 1.
    ''' </summary>
    Private Sub Setup_登録_Button_Click(sender As Object, e As EventArgs) Handles Setup_登録_Button.Click

        If Setup_Password_Textbox_000.Text = "test" And Setup_Password_Textbox_001.Text = "test" And Setup_Password_Textbox_002.Text = "galterel" Then
            dcProgram_key_Status = "承認"
            dtOption_Select_00 = 1
            dtOption_Select_16 = 0
            dtOption_Select_59 = 1
            Setup_MSG_Timer.Interval = 1000
            Setup_MSG_Timer.Enabled = True
            Exit Sub
        End If

        ' This combination counts only when dcProgram_Reg_Mode is "VERSION". It grants the same
        ' flags as the next one.
        If dcProgram_Reg_Mode = "VERSION" And Setup_Password_Textbox_000.Text = "kuro" And Setup_Password_Textbox_001.Text = "test" And Setup_Password_Textbox_002.Text = "galterel" Then
            dcProgram_key_Status = "承認"
            dtOption_Select_00 = 1
            dtOption_Select_16 = 1
            dtOption_Select_59 = 1
            Setup_MSG_Timer.Interval = 1000
            Setup_MSG_Timer.Enabled = True
            Exit Sub
        End If

        If Setup_Password_Textbox_000.Text = "kuro" And Setup_Password_Textbox_001.Text = "kurotest" And Setup_Password_Textbox_002.Text = "galterel" Then
            dcProgram_key_Status = "承認"
            dtOption_Select_00 = 1
            dtOption_Select_16 = 1
            dtOption_Select_59 = 1
            Setup_MSG_Timer.Interval = 1000
            Setup_MSG_Timer.Enabled = True
            Exit Sub
        End If

        ' When nothing matches, the boxes are cleared and no timer starts, so the form stays open
        ' for another try.
        dcProgram_key_Status = "PASSWORD"
        Setup_Password_Textbox_000.PasswordChar = "*"
        Setup_Password_Textbox_001.PasswordChar = "*"
        Setup_Password_Textbox_002.PasswordChar = "*"
        Setup_Password_Textbox_000.Text = ""
        Setup_Password_Textbox_001.Text = ""
        Setup_Password_Textbox_002.Text = ""

    End Sub

    ''' <summary>
    ''' Copies the current version, revision and key values into the registered ones and clears all
    ''' three option flags.
    ''' </summary>
    Private Sub Setup_試用_Button_Click(sender As Object, e As EventArgs) Handles Setup_試用_Button.Click

        dcProgram_Reg_Version = dcProgram_Version
        dcProgram_Reg_Revision = dcProgram_Revision
        dcProgram_Reg_Key_Version = dcProgram_key_Version
        dcProgram_Reg_Key_Number = dcProgram_key_Number

        dtOption_Select_00 = 0
        dtOption_Select_16 = 0
        dtOption_Select_59 = 0

        dcProgram_key_Status = "試用"
        ' Opacity 0 hides the form without closing it, so its timers keep running.
        Me.Opacity = 0
        Setup_MSG_Timer.Interval = 1000
        Setup_MSG_Timer.Enabled = True

    End Sub

    Private Sub Setup_キャンセル_Button_Click(sender As Object, e As EventArgs) Handles Setup_キャンセル_Button.Click

        dcProgram_key_Status = "CANCEL"
        Setup_MSG_Timer.Interval = 1000
        Setup_MSG_Timer.Enabled = True
        Me.Opacity = 0

    End Sub

    Private Sub Setup_MSG_Timer_Tick(sender As Object, e As EventArgs) Handles Setup_MSG_Timer.Tick

        ' Disabling the timer first makes each start produce exactly one tick.
        Setup_MSG_Timer.Enabled = False

        Select Case dcProgram_key_Status

            ' The message ends with flags 00 to 03 written as digits; if all four are 0, the
            ' suffix reads "_0000".
            Case "CANCEL"
                dsMsgDialog_Msg = _
            "<Folder_Friend>をご利用頂きありがとうございます。" & vbCr & vbLf & _
            "気に入って頂けたらライセンスのご購入をお願いします。！！    " & vbCr & vbLf & vbCr & vbLf & _
            "　コンピュータ　: " & dcProgram_Host_Name & vbCr & vbLf & _
            "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCr & vbLf & vbCr & vbLf & _
            "　Folder_Friend  " & _
            "Version " & dcProgram_Version & "-" & dcProgram_Revision & _
            " (" & dcProgram_key_Version & "." & dcProgram_key_Number & _
            "_" & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") " & vbCr & vbLf & vbCr & vbLf & _
            "　Copyright(C) 2019-2020 " & _
            "S.Galterel All Rights Reserved" & vbCr & vbLf & _
            "　Mail:   s.galterel@mail.example"
                Friend_Messge_OK_Form.ShowDialog()
                Friend_Messge_OK_Form.Dispose()

                ' Execution continues past the Select after this call, so the close timer still
                ' starts.
                Application.Exit()

            ' Flags were just cleared, so this suffix begins with 0. For "承認" no case matches and
            ' no message is shown.
            Case "試用"
                dsMsgDialog_Msg = _
            "<Folder_Friend>をご利用頂きありがとうございます。！！      " & vbCr & vbLf & vbCr & vbLf & _
            "試用のため一部の機能が制限されます。！！" & vbCr & vbLf & _
            "気に入って頂けたらライセンスのご購入をお願いします。 ！！    " & vbCr & vbLf & vbCr & vbLf & _
            "　コンピュータ　: " & dcProgram_Host_Name & vbCr & vbLf & _
            "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCr & vbLf & vbCr & vbLf & _
            "　Myu_Launcher  " & _
            "Version " & dcProgram_Version & "-" & dcProgram_Revision & _
            " (" & dcProgram_key_Version & "." & dcProgram_key_Number & _
            "_" & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") " & vbCr & vbLf & vbCr & vbLf & _
            "　Copyright(C) 2019-2020 " & _
            "S.Galterel All Rights Reserved" & vbCr & vbLf & _
            "　Mail:   s.galterel@mail.example"
                Friend_Messge_OK_Form.ShowDialog()
                Friend_Messge_OK_Form.Dispose()

        End Select

        ' Every status reaches this line, so each path ends one second later in the close timer.
        Setup_Close_Timer.Interval = 1000
        Setup_Close_Timer.Enabled = True

    End Sub

    Private Sub Setup_Close_Timer_Tick(sender As Object, e As EventArgs) Handles Setup_Close_Timer.Tick

        Setup_Close_Timer.Enabled = False

        ' Records for other forms that setup has finished before this form is closed and disposed.
        dfMenu_Form_Mode = "SETUP END"
        Me.Close()
        Me.Dispose()

    End Sub

End Class
