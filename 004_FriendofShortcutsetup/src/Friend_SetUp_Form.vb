' Runs the startup licence dialog: the user either enters three passwords, chooses trial use, or
' cancels. Each button stores a status string in the shared dcProgram_key_Status, hides or waits
' on the form and starts Setup_MSG_Timer. A second later the tick handler reads that status, shows
' the matching message through Friend_Messge_OK_Form and, for trial or approval, resets the window
' settings and calls the save routines. Setup_Close_Timer then closes the form and sets
' dfMenu_Form_Mode so the caller can tell that setup has finished.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports Microsoft.VisualBasic.FileIO

Public Class Friend_SetUp_Form

    Private Sub Friend_SetUp_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '<message_set>
        Setup_Vergion_Label.Text = dcProgram_Msg_Title
        Setup_Copyright_Label.Text = dcProgram_Copyright & "  " & dcProgram_Mail

        Setup_Password_Textbox_000.PasswordChar = "*"
        Setup_Password_Textbox_001.PasswordChar = "*"
        Setup_Password_Textbox_002.PasswordChar = "*"
        Setup_Password_Textbox_000.Text = ""
        Setup_Password_Textbox_001.Text = ""
        Setup_Password_Textbox_002.Text = ""

    End Sub

    ''' <summary>
    ''' Accepts the licence only when all three boxes match; on success the rest of the work is
    ''' deferred to the timer tick.
    ''' </summary>
    Private Sub Setup_登録_Button_Click(sender As Object, e As EventArgs) Handles Setup_登録_Button.Click

        ' The first two boxes are checked against drProgram_VerKey and the third against
        ' drProgram_RegKey. Each is indexed by its own shared value, so all three must match for
        ' approval.
        If Setup_Password_Textbox_000.Text = drProgram_VerKey(dtProgram_General_use_Ver) And
           Setup_Password_Textbox_001.Text = drProgram_VerKey(dtProgram_General_use_Reg) And
           Setup_Password_Textbox_002.Text = drProgram_RegKey(dtProgram_General_use_Lic) Then

            ' This status selects the "承認" case in Setup_MSG_Timer_Tick, and the flag values 1, 0,
            ' 1 below pick the general-user message there.
            dcProgram_key_Status = "承認"

            dtOption_Select_00 = 1
            dtOption_Select_16 = 0
            dtOption_Select_59 = 1

            Setup_MSG_Timer.Interval = 1000
            Setup_MSG_Timer.Enabled = True

        Else


            ' On a mismatch the status is "PASSWORD", which no case in the tick handler handles,
            ' and no timer is started. The boxes are cleared and masked again so the user can
            ' retry.
            dcProgram_key_Status = "PASSWORD"

            Setup_Password_Textbox_000.PasswordChar = "*"
            Setup_Password_Textbox_001.PasswordChar = "*"
            Setup_Password_Textbox_002.PasswordChar = "*"
            Setup_Password_Textbox_000.Text = ""
            Setup_Password_Textbox_001.Text = ""
            Setup_Password_Textbox_002.Text = ""

            dtOption_Select_00 = 0
            dtOption_Select_16 = 0
            dtOption_Select_59 = 0

        End If

    End Sub

    ''' <summary>
    ''' Trial use clears the same three option flags that a failed password clears, then waits for
    ''' the timer to do the work.
    ''' </summary>
    Private Sub Setup_試用_Button_Click(sender As Object, e As EventArgs) Handles Setup_試用_Button.Click

        dtOption_Select_00 = 0
        dtOption_Select_16 = 0
        dtOption_Select_59 = 0

        dcProgram_key_Status = "試用"
        ' Opacity 0 hides the form during the one-second delay before the message dialog appears.
        Opacity = 0
        Setup_MSG_Timer.Interval = 1000
        Setup_MSG_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Cancel stores "CANCEL", which shows only an information message; nothing is reset or saved.
    ''' </summary>
    Private Sub Setup_キャンセル_Button_Click(sender As Object, e As EventArgs) Handles Setup_キャンセル_Button.Click

        dcProgram_key_Status = "CANCEL"
        Opacity = 0
        Setup_MSG_Timer.Interval = 1000
        Setup_MSG_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs once per button press and does the slow work after the button handler has returned.
    ''' </summary>
    Private Sub Setup_MSG_Timer_Tick(sender As Object, e As EventArgs) Handles Setup_MSG_Timer.Tick

        ' The timer is disabled first because the modal dialog below keeps processing messages,
        ' and the tick would otherwise fire again while it is open.
        Setup_MSG_Timer.Enabled = False
        Opacity = 0

        Select Case dcProgram_key_Status
            Case "CANCEL"
                dsMsgDialog_Msg = "【ソフト名称】ショートカットの友      [Friend of Shortcut」 " & vbCrLf &
                              "【　用　途　】インデックスに登録された「ショートカット」や「フォルダ」、「ファイル」への即時アクセス」" & vbCrLf &
                              "【 動作環境 】Windows_10が動作しているパソコン。" & vbCrLf & vbCrLf &
                              "<Friend of Shortcut>をご利用頂きありがとうございます。！！" & vbCrLf &
                              "気に入って頂けたらライセンスのご購入をお願いします。！！    " & vbCrLf & vbCrLf &
                              "　コンピュータ　: " & dcProgram_Host_Name & vbCrLf &
                              "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf & vbCrLf &
                              " Friend of Shortcut   Version " & dcProgram_Version & "-" & dcProgram_Revision & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

                Friend_Messge_OK_Form.ShowDialog()

            Case "試用"

                dsMsgDialog_Msg = "【ソフト名称】ショートカットの友      [Friend of Shortcut」 " & vbCrLf &
                          "【　用　途　】インデックスに登録された「ショートカット」や「フォルダ」、「ファイル」への即時アクセス」" & vbCrLf &
                          "【 動作環境 】Windows_10が動作しているパソコン。" & vbCrLf & vbCrLf &
                          "<Friend of Shortcut>をご利用頂きありがとうございます。！！      " & vbCrLf & vbCrLf &
                          "試用のため一部の機能が制限されます。！！" & vbCrLf &
                          "気に入って頂けたらライセンスのご購入をお願いします。 ！！    " & vbCrLf & vbCrLf &
                          "　コンピュータ　: " & dcProgram_Host_Name & vbCrLf &
                          "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf & vbCrLf &
                          "　Friend of Shortcut   Version " & dcProgram_Version & "-" & dcProgram_Revision & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

                Friend_Messge_OK_Form.ShowDialog()

                ' The current version and key values are copied into the Reg_ fields before the
                ' save calls.
                dcProgram_Reg_Version = dcProgram_Version
                dcProgram_Reg_Revision = dcProgram_Revision
                dcProgram_Reg_Key_Version = dcProgram_key_Version
                dcProgram_Reg_Key_Number = dcProgram_key_Number

                ' The window height is worked out from a row count of 68 at a row height of 15, 12
                ' or 10. For example, 68*15+10 = 1030 gives dtOption_Select_15 = 2 if
                ' dcWindows_Max_Height is at least 1030. Otherwise 68*12+10 = 826 gives 1, and if
                ' that is also too tall, 68*10+10 = 690 gives 0 with no further check.
                dtOption_Select_60 = 0
                dtOption_Select_07 = 68
                dcWindows_Height = (dtOption_Select_07 * 15) + 10

                If dcWindows_Max_Height >= dcWindows_Height Then
                    dtOption_Select_15 = 2
                Else
                    dcWindows_Height = (dtOption_Select_07 * 12) + 10
                    If dcWindows_Max_Height >= dcWindows_Height Then
                        dtOption_Select_15 = 1
                    Else
                        dcWindows_Height = (dtOption_Select_07 * 10) + 10
                        dtOption_Select_15 = 0
                    End If
                End If

                Friend_Module_Registry_Sub_Version_Save()
                Friend_Module_Registry_Sub_Registry_Save()

                ' The command routine runs only when option 33 is 1.
                If dtOption_Select_33 = 1 Then
                    Friend_Setup_Registry_Command_Make()
                End If

                ' Trial use always clears the directory of files after saving.
                Friend_Setup_Proc_Data_Delete()

            Case "承認"

                ' The flags 1, 0, 1 set by the register button give the general-user message. Any
                ' other combination gives the extended-user message and clears the directory of
                ' files.
                If dtOption_Select_00 = 1 And dtOption_Select_16 = 0 And dtOption_Select_59 = 1 Then

                    '<message_registed_core>
                    dsMsgDialog_Msg =
                                    "【ソフト名称】ショートカットの友      [Friend of Shortcut」 " & vbCrLf &
                                    "【　用　途　】インデックスに登録された「ショートカット」や「フォルダ」、「ファイル」への即時アクセス」" &
                                    vbCrLf &
                                    "【 動作環境 】Windows_10が動作しているパソコン。" & vbCrLf & vbCrLf &
                                    "<Friend of Shortcut>をご利用頂きありがとうございます。！！      " &
                                    vbCrLf & vbCrLf &
                                    "ライセンスの登録が終了致しました。！！" & vbCrLf & vbCrLf &
                                    "　ライセンス　　: 一般ユーザ    " & vbCrLf &
                                    "　コンピュータ　: " & dcProgram_Host_Name & vbCrLf &
                                    "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf & vbCrLf &
                                    "　Friend of Shortcut   Version " & dcProgram_Version & "-" & dcProgram_Revision &
                                    " (" &
                                    dcProgram_key_Version & "." & dcProgram_key_Number & "_" & dtOption_Select_00 &
                                    dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

                    Friend_Messge_OK_Form.ShowDialog()


                Else


                    '<message_registed_ex>
                    dsMsgDialog_Msg =
                                    "【ソフト名称】ショートカットの友      [Friend of Shortcut」 " & vbCrLf &
                                    "【　用　途　】インデックスに登録された「ショートカット」や「フォルダ」、「ファイル」への即時アクセス」" &
                                    vbCrLf &
                                    "【 動作環境 】Windows_10が動作しているパソコン。" & vbCrLf & vbCrLf &
                                    "<Friend of Shortcut>をご利用頂きありがとうございます。！！      " &
                                    vbCrLf & vbCrLf &
                                    "ライセンスの登録が終了致しました。！！" & vbCrLf & vbCrLf &
                                    "　ライセンス　　: 拡張ユーザ    " & vbCrLf &
                                    "　コンピュータ　: " & dcProgram_Host_Name & vbCrLf &
                                    "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf & vbCrLf &
                                    "　Friend of Shortcut   Version " & dcProgram_Version & "-" & dcProgram_Revision &
                                    " (" &
                                    dcProgram_key_Version & "." & dcProgram_key_Number & "_" & dtOption_Select_00 &
                                    dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

                    Friend_Messge_OK_Form.ShowDialog()


                    ' In the approval path, the files are deleted before the settings are saved,
                    ' which is the reverse of the order in the trial path.
                    Friend_Setup_Proc_Data_Delete()

                End If

                ' This repeats the trial path's copy, window sizing and save steps, so both paths
                ' leave the same stored settings.
                dcProgram_Reg_Version = dcProgram_Version
                dcProgram_Reg_Revision = dcProgram_Revision
                dcProgram_Reg_Key_Version = dcProgram_key_Version
                dcProgram_Reg_Key_Number = dcProgram_key_Number

                dtOption_Select_60 = 0
                dtOption_Select_07 = 68
                dcWindows_Height = (dtOption_Select_07 * 15) + 10

                If dcWindows_Max_Height >= dcWindows_Height Then
                    dtOption_Select_15 = 2
                Else
                    dcWindows_Height = (dtOption_Select_07 * 12) + 10
                    If dcWindows_Max_Height >= dcWindows_Height Then
                        dtOption_Select_15 = 1
                    Else
                        dcWindows_Height = (dtOption_Select_07 * 10) + 10
                        dtOption_Select_15 = 0
                    End If
                End If

                Friend_Module_Registry_Sub_Version_Save()
                Friend_Module_Registry_Sub_Registry_Save()

                If dtOption_Select_33 = 1 Then
                    Friend_Setup_Registry_Command_Make()
                End If

        End Select

        ' The close is delayed by a further second after the message dialog has been dismissed.
        Setup_Close_Timer.Interval = 1000
        Setup_Close_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Disables itself so it fires only once, then publishes "SETUP END" through the shared
    ''' dfMenu_Form_Mode before closing.
    ''' </summary>
    Private Sub Setup_Close_Timer_Tick(sender As Object, e As EventArgs) Handles Setup_Close_Timer.Tick

        Setup_Close_Timer.Enabled = False

        dfMenu_Form_Mode = "SETUP END"

        ' Close runs the form's closing events, and Dispose then releases its controls, so the
        ' form cannot be shown again.
        Close()
        Dispose()

    End Sub

    ''' <summary>
    ''' Deletes every file directly inside dcProgram_Proc_File_Dir but leaves its subdirectories and
    ''' the directory itself. If a file cannot be deleted, DeleteFile throws and the remaining files
    ''' stay.
    ''' </summary>
    Private Sub Friend_Setup_Proc_Data_Delete()

        Dim dcProc_File_Name As String

        ' If the directory is missing, nothing is deleted and no error is raised.
        If System.IO.Directory.Exists(dcProgram_Proc_File_Dir) Then
            Dim dlDir0 As New System.IO.DirectoryInfo(dcProgram_Proc_File_Dir)
            Dim files = dlDir0.GetFiles()

            For Each dl_File0 In files
                dcProc_File_Name = dl_File0.Name
                ' The full path is rebuilt from the directory and the file name, joined with a
                ' backslash.
                My.Computer.FileSystem.DeleteFile(dcProgram_Proc_File_Dir & "\" & dcProc_File_Name)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Called only from the trial and approval paths, and only when dtOption_Select_33 is 1.
    ''' </summary>
    Private Sub Friend_Setup_Registry_Command_Make()

    End Sub


End Class
