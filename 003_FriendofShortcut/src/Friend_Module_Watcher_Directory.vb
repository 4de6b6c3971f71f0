Module Friend_Module_Watcher_Directory
    '■処理概要：ファイル読み取り処理統括
    Public Sub Friend_Module_Watcher_Directory_Proc()

        '■ディレクトリ
        Call Friend_Module_Watcher_Directory_Check()

        ' Handles one file per pass and stops when a scan finds the folder empty, or when the file
        ' just handled stays (an .Add_Index left for the menu to add), as the next scan would pick
        ' it again.
        Do
            '■ファイル名
            Call Friend_Module_Watcher_Directory_Read()

            '読み取り固定ファイルあれば処理して次へ
        Loop While dtWatcher_File_Count <> 0 And System.IO.File.Exists(dtWatcher_Proc_Path) = False

    End Sub
    '■処理概要：フォルダー存在確認
    Public Sub Friend_Module_Watcher_Directory_Check()

        ' Either branch ends with "A". If CreateDirectory throws, the status stays "N".
        dtWatcher_Status = "N"
        If System.IO.Directory.Exists(dcProgram_Watcher_File_Dir) = True Then
            'ファイル存在する
            dtWatcher_Status = "A"
        Else
            'ファイル存在しない
            '■フォルダー作成
            My.Computer.FileSystem.CreateDirectory(dcProgram_Watcher_File_Dir)
            dtWatcher_Status = "A"
        End If

    End Sub
    '■処理概要：ファイル情報取得
    Private Sub Friend_Module_Watcher_Directory_Read()

        ' Reset so that an empty folder ends the loop in Friend_Module_Watcher_Directory_Proc.
        dtWatcher_File_Count = 0
        Dim di As New System.IO.DirectoryInfo(dcProgram_Watcher_File_Dir)
        Dim file As System.IO.FileInfo
        Dim fpath, fname, fkaku As String
        Dim Ftime As DateTime
        ' Keeps the file with the oldest LastWriteTime. Equal times also replace the pick, so
        ' among them the last one in GetFiles order wins.
        For Each file In di.GetFiles()
            fpath = file.FullName           'フルパス
            fname = file.Name               '名前
            fkaku = file.Extension          '拡張子
            Ftime = file.LastWriteTime      '更新タイムスタンプ
            dtWatcher_File_Count = dtWatcher_File_Count + 1

            '１件目か確認
            If dtWatcher_File_Count > 1 Then
                '１件目で無かった場合次からのテスト
                If dtWatcher_File_Time >= Ftime Then
                    '選択中のファイルより古いか同じファイル
                    dtWatcher_File_Path = fpath     'フルパス
                    dtWatcher_File_Name = fname     '名前
                    dtWatcher_File_Kaku = fkaku     '拡張子
                    dtWatcher_File_Time = Ftime     '更新タイムスタンプ
                End If
            Else
                '１件目でファイル名を設定
                dtWatcher_File_Path = fpath         'フルパス
                dtWatcher_File_Name = fname         '名前
                dtWatcher_File_Kaku = fkaku         '拡張子
                dtWatcher_File_Time = Ftime         '更新タイムスタンプ
            End If
        Next

        ' Only the picked file is handled here, and the rest wait for later passes.
        If dtWatcher_File_Count > 0 Then

            dtWatcher_Proc_Path = dtWatcher_File_Path       'フルパス
            dtWatcher_Proc_File_Name = dtWatcher_File_Name  '名前
            dtWatcher_Proc_File_Kaku = dtWatcher_File_Kaku  '拡張子
            Select Case dtWatcher_Proc_File_Kaku

                Case ".Add_Index" 'オプション用
                    '追加（個別）: メニュー表示後に Friend_Main_Add_Index_Timer が登録する
                    dcProgram_Add_File_Mode = "Copy"

                Case ".Msg"
                    My.Computer.FileSystem.DeleteFile(dtWatcher_Proc_Path)

                Case ".Start"
                    '開始コードを処理へ渡す
                    Call Friend_Module_Filer_Process.Friend_Module_Process_Data_Read()

                Case ".Ended"
                    '完了コードを処理へ渡す
                    Call Friend_Module_Filer_Process.Friend_Module_Process_Data_Read()

                ' Any other extension, including a file with none, is deleted. File_Count stays
                ' above zero, so the caller scans again.
                Case Else
                    '拡張子不明
                    My.Computer.FileSystem.DeleteFile(dtWatcher_Proc_Path)
                    Exit Sub

            End Select

        End If

    End Sub

End Module
