' Uninstall confirmation window. On OK it empties and removes the program's working folders,
' deletes its per-user registry settings key and the context-menu command keys it added under
' HKEY_CURRENT_USER, then shows a farewell message and closes. Paths, key names and status flags
' come from shared globals set elsewhere; the form writes back only dcProgram_Reg_Shell, as
' scratch, and dsMsgDialog_Msg. The settings key is skipped only when dcProgram_key_Status is
' "SETUP" and dcProgram_Reg_Mode is "NOTHING" together, so status "SETUP" with any other mode
' still deletes it. Every folder goes through the same order: a helper deletes its top-level
' files, then the folder itself is deleted.
Imports Microsoft.Win32

Public Class Friend_End_Contract_Form
    Private Sub Friend_End_Contract_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'フォームの最前面
        Me.TopMost = True
        'セットアップのバージョンを表示する
        Friend_End_Vergion_Label.Text = dcProgram_Msg_Title
        Friend_End_Copyright_Label.Text = dcProgram_Copyright + "  " + dcProgram_Mail

        Friend_End_Msg_Label.Text = ""

        Friend_End_Contract_OK_Button.Enabled = True
        Friend_End_Contract_Cancel_Button.Enabled = True

    End Sub

    ''' <summary>
    ''' Leaves every folder and registry key in place; the form is closed and then disposed, so this
    ''' instance cannot be shown again.
    ''' </summary>
    Private Sub Friend_End_Contract_Cancel_Button_Click(sender As Object, e As EventArgs) Handles Friend_End_Contract_Cancel_Button.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the whole uninstall synchronously on the UI thread with no exception handling here, so
    ''' a file that cannot be deleted or a registry call that throws stops the remaining steps and
    ''' propagates out of the handler.
    ''' </summary>
    Private Sub Friend_End_Contract_OK_Click(sender As Object, e As EventArgs) Handles Friend_End_Contract_OK_Button.Click

        ' Both buttons are disabled before any deletion, so a second click cannot start the
        ' sequence again or close the form halfway through it.
        Friend_End_Contract_OK_Button.Enabled = False
        Friend_End_Contract_Cancel_Button.Enabled = False
        Friend_End_Msg_Label.Text = "インストールフォルダ内、作業フォルダを削除します。"

        Dim regKey As RegistryKey
        '---------------------
        'フォルダ削除
        '---------------------
        If System.IO.Directory.Exists(dcProgram_Image_File_Dir) Then
            '画像ファイルを全て削除する（中のファイルを削除しないとフォルダは削除できない
            Friend_End_Image_Delete()
            ' ThrowIfDirectoryNonEmpty only succeeds because the helper above has just emptied the
            ' folder. The helper removes top-level files only; BackUp, which holds the filer's dated
            ' subfolders, is therefore deleted with all its contents.
            My.Computer.FileSystem.DeleteDirectory(dcProgram_Image_File_Dir, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
        End If
        ' Same empty-then-delete sequence as the image folder; ThrowIfDirectoryNonEmpty succeeds
        ' only if the folder holds no subfolders, because the helper deletes files at the top
        ' level only.
        If System.IO.Directory.Exists(dcProgram_Proc_File_Dir) Then
            '処理ファイルを全て削除する（中のファイルを削除しないとフォルダは削除できない
            Friend_End_Proc_Delete()
            My.Computer.FileSystem.DeleteDirectory(dcProgram_Proc_File_Dir, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
        End If
        If System.IO.Directory.Exists(dcProgram_Temp_File_Dir) Then
            'テンポラリーファイルを全て削除する（中のファイルを削除しないとフォルダは削除できない
            Friend_End_Temp_Delete()
            My.Computer.FileSystem.DeleteDirectory(dcProgram_Temp_File_Dir, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
        End If
        If System.IO.Directory.Exists(dcProgram_BackUp_File_Dir) Then
            'バックアップファイルを全て削除する（中のファイルを削除しないとフォルダは削除できない
            Friend_End_BackUp_Delete()
            ' Unlike the other folders this uses DeleteAllContents, so subfolders still present
            ' after the helper's top-level pass are removed as well.
            My.Computer.FileSystem.DeleteDirectory(dcProgram_BackUp_File_Dir, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If
        ' The watcher and history folders follow the same pattern as process and temporary, with
        ' the same no-subfolder precondition for the final delete.
        If System.IO.Directory.Exists(dcProgram_Watcher_File_Dir) Then
            'ウォッチャファイルを全て削除する（中のファイルを削除しないとフォルダは削除できない
            Friend_End_Watcher_Delete()
            My.Computer.FileSystem.DeleteDirectory(dcProgram_Watcher_File_Dir, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
        End If

        If System.IO.Directory.Exists(dcProgram_History_File_Dir) Then
            'ヒストリーファイルを全て削除する（中のファイルを削除しないとフォルダは削除できない
            Friend_End_History_Delete()
            My.Computer.FileSystem.DeleteDirectory(dcProgram_History_File_Dir, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
        End If

        '1000msec待機
        System.Threading.Thread.Sleep(1000)

        'レジストリ情報の削除
        Friend_End_Msg_Label.Text = "利用したレジストリを削除します。"

        'レジストリ情報の削除
        '情報　：　レジストリキーは1つ存在　Not SETUP ＆＆　Not NOTHING
        If dcProgram_key_Status = "SETUP" And dcProgram_Reg_Mode = "NOTHING" Then
            '情報　：　レジストリキーは存在しない
        Else
            'レジストリキーは既存
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Key)
            If Not (regKey Is Nothing) Then
                regKey.Close()
            End If
        End If

        'レジストリ情報の削除
        '登録されているコマンドレジストリを削除する
        'Shell レジストリキー検索 MNUファイル　共通
        dcProgram_Reg_Shell = dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Command
        ' Opening writable doubles as an existence test, since OpenSubKey returns Nothing for a
        ' missing key. Each of the six context-menu keys is checked and deleted on its own, so a
        ' missing one does not stop the others.
        regKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        '情報　：　レジストリキーは存在するのか
        If Not (regKey Is Nothing) Then
            '指定のレジストリキーを削除
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            'オープン中のキーをクローズする
            regKey.Close()
        End If
        ' This command key is not probed first: the False argument makes DeleteSubKeyTree return
        ' quietly when the key is absent instead of throwing.
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Filer_Command, False)

        'Shell レジストリキー検索 MNUファイル　共通
        dcProgram_Reg_Shell = dcProgram_Reg_Directory & dcProgram_Reg_Key_Filer_Command
        ' The Directory, Drive, exefile and lnkfile entries share one command suffix and differ
        ' only in their root prefix; dcProgram_Reg_Shell is overwritten each time, so after the
        ' handler it holds the lnkfile path.
        regKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        '情報　：　レジストリキーは存在するのか
        If Not (regKey Is Nothing) Then
            '指定のレジストリキーを削除
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            'オープン中のキーをクローズする
            regKey.Close()
        End If

        'Shell レジストリキー検索 MNUファイル　共通
        dcProgram_Reg_Shell = dcProgram_Reg_Drive & dcProgram_Reg_Key_Filer_Command
        regKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        '情報　：　レジストリキーは存在するのか
        If Not (regKey Is Nothing) Then
            '指定のレジストリキーを削除
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            'オープン中のキーをクローズする
            regKey.Close()
        End If

        'Shell レジストリキー検索 MNUファイル　共通
        dcProgram_Reg_Shell = dcProgram_Reg_exefile & dcProgram_Reg_Key_Filer_Command
        regKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        '情報　：　レジストリキーは存在するのか
        If Not (regKey Is Nothing) Then
            '指定のレジストリキーを削除
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            'オープン中のキーをクローズする
            regKey.Close()
        End If


        'Shell レジストリキー検索 lnkファイル
        dcProgram_Reg_Shell = dcProgram_Reg_lnkfile & dcProgram_Reg_Key_Filer_Command
        regKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        '情報　：　レジストリキーは存在するのか
        If Not (regKey Is Nothing) Then
            '指定のレジストリキーを削除
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            'オープン中のキーをクローズする
            regKey.Close()
        End If

        '1000msec待機
        System.Threading.Thread.Sleep(1000)

        'メッセージダイアログ
        Me.Opacity = 0.0
        ' The farewell text combines host and user names, version and revision, and a bracketed
        ' key version and number followed by four option selection values concatenated with no
        ' separator. It is placed in the shared message variable before the dialog opens, and this
        ' form was made fully transparent just before so only the dialog shows.
        dsMsgDialog_Msg = "【ソフト名称】ショートカットの友      [Friend of Shortcut」 " _
                            + vbCrLf + "【　用　途　】インデックスに登録された「ショートカット」や「フォルダ」、「ファイル」への即時アクセス」" _
                            + vbCrLf + "【 動作環境 】Windows_10が動作しているパソコン。" _
                            + vbCrLf _
                            + vbCrLf + "アンインストールが完了しました。" _
                            + vbCrLf _
                            + vbCrLf + "「Friend of Shortcut」をご利用頂きありがとうございました。      " _
                            + vbCrLf _
                            + vbCrLf + "最後に本ソフトをインストールされたフォルダの削除をお願いいたします。" _
                            + vbCrLf _
                            + vbCrLf + "　コンピュータ　: " + dcProgram_Host_Name _
                            + vbCrLf + "　ご利用ユーザ　: " + dcProgram_User_Name + " " _
                            + vbCrLf _
                            + vbCrLf + "　Friend of Shortcut " _
                            + " Version " + dcProgram_Version + "-" + dcProgram_Revision _
                            + " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" _
                                    & dtOption_Select_00 _
                                    & dtOption_Select_01 _
                                    & dtOption_Select_02 _
                                    & dtOption_Select_37 _
                            & ") "

        ' ShowDialog blocks until the message dialog closes; only after that is this form closed
        ' and disposed.
        Friend_Messge_OK_Form.ShowDialog()

        '====================
        'Frmを閉じる
        '====================
        Me.Close()
        Me.Dispose()

    End Sub

    'イメージディレクトリの削除
    Sub Friend_End_Image_Delete()

        ' Checks existence again so the helper can also be called on its own; a missing folder
        ' makes it do nothing.
        If System.IO.Directory.Exists(dcProgram_Image_File_Dir) Then
            Dim workDirInfo As New System.IO.DirectoryInfo(dcProgram_Image_File_Dir)
            ' GetFiles lists only files directly inside the folder, and the array is taken once
            ' before the loop, so files in subfolders or files created during the loop are not
            ' deleted.
            Dim workfileInfo As System.IO.FileInfo() = workDirInfo.GetFiles()
            Dim workfile As System.IO.FileInfo
            Dim foundFileName As String = Nothing
            For Each workfile In workfileInfo
                'ファイル名を格納
                foundFileName = workfile.Name
                ' The full path is rebuilt from the folder global and the file name; if DeleteFile
                ' throws on a locked or protected file, the loop ends there and later files stay.
                My.Computer.FileSystem.DeleteFile(dcProgram_Image_File_Dir + "\" + foundFileName)
            Next
        End If

    End Sub

    'プロセスディレクトリの削除
    Sub Friend_End_Proc_Delete()

        ' The process, temporary, backup, history and watcher helpers repeat the image helper line
        ' for line, each against its own folder global, with the same top-level-only scope and the
        ' same stop-on-first-error behavior.
        If System.IO.Directory.Exists(dcProgram_Proc_File_Dir) Then
            Dim workDirInfo As New System.IO.DirectoryInfo(dcProgram_Proc_File_Dir)
            Dim workfileInfo As System.IO.FileInfo() = workDirInfo.GetFiles()
            Dim workfile As System.IO.FileInfo
            Dim foundFileName As String = Nothing
            For Each workfile In workfileInfo
                'ファイル名を格納
                foundFileName = workfile.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_Proc_File_Dir + "\" + foundFileName)
            Next
        End If

    End Sub

    'テンポラリーディレクトリの削除
    Sub Friend_End_Temp_Delete()

        If System.IO.Directory.Exists(dcProgram_Temp_File_Dir) Then
            Dim workDirInfo As New System.IO.DirectoryInfo(dcProgram_Temp_File_Dir)
            Dim workfileInfo As System.IO.FileInfo() = workDirInfo.GetFiles()
            Dim workfile As System.IO.FileInfo
            Dim foundFileName As String = Nothing
            For Each workfile In workfileInfo
                'ファイル名を格納
                foundFileName = workfile.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_Temp_File_Dir + "\" + foundFileName)
            Next
        End If

    End Sub

    'バックアップディレクトリの削除
    Sub Friend_End_BackUp_Delete()

        ' Files here are removed one by one first, but the caller's DeleteAllContents would also
        ' take them; subfolders of the backup folder are left to that call.
        If System.IO.Directory.Exists(dcProgram_BackUp_File_Dir) Then
            Dim workDirInfo As New System.IO.DirectoryInfo(dcProgram_BackUp_File_Dir)
            Dim workfileInfo As System.IO.FileInfo() = workDirInfo.GetFiles()
            Dim workfile As System.IO.FileInfo
            Dim foundFileName As String = Nothing
            For Each workfile In workfileInfo
                'ファイル名を格納
                foundFileName = workfile.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_BackUp_File_Dir + "\" + foundFileName)
            Next
        End If

    End Sub

    'ヒストリーディレクトリの削除
    Sub Friend_End_History_Delete()

        If System.IO.Directory.Exists(dcProgram_History_File_Dir) Then
            Dim workDirInfo As New System.IO.DirectoryInfo(dcProgram_History_File_Dir)
            Dim workfileInfo As System.IO.FileInfo() = workDirInfo.GetFiles()
            Dim workfile As System.IO.FileInfo
            Dim foundFileName As String = Nothing
            For Each workfile In workfileInfo
                'ファイル名を格納
                foundFileName = workfile.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_History_File_Dir + "\" + foundFileName)
            Next
        End If

    End Sub

    'ウォッチャディレクトリの削除
    Sub Friend_End_Watcher_Delete()

        If System.IO.Directory.Exists(dcProgram_Watcher_File_Dir) Then
            Dim workDirInfo As New System.IO.DirectoryInfo(dcProgram_Watcher_File_Dir)
            Dim workfileInfo As System.IO.FileInfo() = workDirInfo.GetFiles()
            Dim workfile As System.IO.FileInfo
            Dim foundFileName As String = Nothing
            For Each workfile In workfileInfo
                'ファイル名を格納
                foundFileName = workfile.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_Watcher_File_Dir + "\" + foundFileName)
            Next
        End If

    End Sub


End Class
