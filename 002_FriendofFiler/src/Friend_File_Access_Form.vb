Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class Friend_File_Access_Form
    ''' <summary>
    ''' Scratch copy of the text being wrapped by the Friend_File_Access_Form_Msg_* routines. Each
    ''' routine overwrites it, so it only holds the text processed last.
    ''' </summary>
    Dim pvMsg_Text_ORG As String
    ''' <summary>
    ''' Character count of pvMsg_Text_ORG from Len. The wrap routines use it to split the text into
    ''' a left part and a right part.
    ''' </summary>
    Dim pvMsg_Text_ORG_Len As Int16
    ''' <summary>
    ''' Byte count of pvMsg_Text_ORG in Shift-JIS. Text over 83 bytes is broken onto two lines.
    ''' Double-byte characters count as 2, so a 50-character Japanese name (100 bytes) is split and
    ''' a 50-character ASCII name is not.
    ''' </summary>
    Dim pvMsg_Text_ORG_LenB As Int16
    ''' <summary>
    ''' These five fields hold the wrapped forms of dtFile_IO_Error, dtFile_Org_Dir,
    ''' dtFile_Org_File_Name, dtFile_Copy_Dir and dtFile_Copy_File_Name, ready for concatenation
    ''' into Folder_File_Proc_Label. Each keeps its old value until its Msg routine runs again, so
    ''' the routine must be called just before the label is built.
    ''' </summary>
    Dim pvMsg_IO_Error As String
    Dim pvMsg_File_Dir As String
    Dim pvMsg_File_Name As String
    Dim pvMsg_Copy_File_Dir As String
    Dim pvMsg_Copy_File_Name As String

    ''' <summary>
    ''' Sets up the dialog for the request in dtFile_Call_Reqest and dtFile_Call_Index_ID, where F,
    ''' P and A pick the title wording for a file, a folder, or both. A known request leaves
    ''' dtFile_IO_Status at N and starts the processing timer. Any other request is marked E, shows
    ''' the request name and exposes the close button, so no file is touched.
    ''' </summary>
    Private Sub Friend_File_Access_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Folder_File_Vergion_Label.Text = dcProgram_Msg_Title
        ' The close button starts disabled and parked below the bottom edge (Top = Height + 10),
        ' so it can't be seen or clicked while work runs. Left works out to Width / 2: for Width
        ' 400 and a button 80 wide, (400 - 80) / 2 + 40 = 200.
        Folder_File_Button.Enabled = False
        Folder_File_Button.Left = (Me.Width - Folder_File_Button.Width) / 2 + (Folder_File_Button.Width / 2)
        Folder_File_Button.Top = Me.Height + 10
        ' Once a request reaches TERM, this timer closes the dialog 3000 ms later, so the result
        ' message stays readable for a moment.
        Friend_File_Term_Timer.Enabled = False
        Friend_File_Term_Timer.Interval = 3000
        ' N is the running status every stage checks. It is reset here so a status left over from
        ' an earlier request can't block this one.
        dtFile_IO_Status = "N"
        ' Called before any timer is armed, so whatever it prepares for the backup directory is
        ' done before the first backup copy in a Start stage.
        Call Friend_Module_File_Process.Friend_Module_File_BackUp_Directory_Check()
        ' The request picks only the title wording here; the actual work is chosen again per tick
        ' in Friend_File_Proc_Timer_Tick.
        Select Case dtFile_Call_Reqest
            Case "Delete"
                Select Case dtFile_Call_Index_ID
                    Case "F"
                        Folder_File_Title_Label.Text = "選択インデックス　ファイルの削除処理を実行してます。"
                    Case "A"
                        Folder_File_Title_Label.Text = "選択インデックス　フォルダ、ファイルの削除処理を実行してます。"
                    Case "P"
                        Folder_File_Title_Label.Text = "選択インデックス　フォルダの削除処理を実行してます。"
                End Select
            Case "Copy"
                Select Case dtFile_Call_Index_ID
                    Case "F"
                        Folder_File_Title_Label.Text = "選択インデックス　ファイルのコピー処理を実行してます。"
                    Case "A"
                        Folder_File_Title_Label.Text = "選択インデックス　フォルダ、ファイルのコピー処理を実行してます。"
                    Case "P"
                        Folder_File_Title_Label.Text = "選択インデックス　フォルダのコピー処理を実行してます。"
                End Select
            Case "ReName"
                Select Case dtFile_Call_Index_ID
                    Case "F"
                        Folder_File_Title_Label.Text = "選択インデックス　ファイルのリネーム処理を実行してます。"
                    Case "A"
                        Folder_File_Title_Label.Text = "選択インデックス　フォルダ、ファイルのリネーム処理を実行してます。"
                    Case "P"
                        Folder_File_Title_Label.Text = "選択インデックス　フォルダのリネーム処理を実行してます。"
                End Select
            Case "Cut"
                Select Case dtFile_Call_Index_ID
                    Case "F"
                        Folder_File_Title_Label.Text = "選択インデックス　ファイルの切り取り処理を実行してます。"
                    Case "A"
                        Folder_File_Title_Label.Text = "選択インデックス　フォルダ、ファイルの切り取り処理を実行してます。"
                    Case "P"
                        Folder_File_Title_Label.Text = "選択インデックス　フォルダの切り取り処理を実行してます。"
                End Select
            ' Paste has no per-index wording because it acts on the stacked paths rather than on a
            ' selected index.
            Case "Paste"
                Folder_File_Title_Label.Text = "選択インデックス　フォルダ、ファイルの貼り付け処理を実行してます。"
            ' Only these five request names are processed. Any other name leads to the Else branch
            ' below, which reports it and waits for the user.
            Case Else
                dtFile_IO_Status = "E"
        End Select
        ' Either the processing timer is armed or the close button is shown, never both, so a
        ' refused request never reaches the file routines.
        If dtFile_IO_Status = "N" Then
            Folder_File_Proc_Label.Text = Chr(13) & Chr(10) & "少しの時間、お待ちください。"
            ' Start is the first stage every request handler expects; the handlers move
            ' dtFile_Access_Mode on from here.
            dtFile_Access_Mode = "Start"
            ' The first tick comes one second after load, so the "please wait" text can paint
            ' before the first file operation runs inside a tick on the UI thread.
            Friend_File_Proc_Timer.Interval = 1000
            Friend_File_Proc_Timer.Enabled = True
        Else
            Folder_File_Title_Label.Text = "選択インデックス　フォルダ、ファイルの操作"
            Folder_File_Proc_Label.Text = Chr(13) & Chr(10) & "未サポートのリクエストです。" & Chr(13) & Chr(10) & "リクエスト　" & dtFile_Call_Reqest
            Folder_File_Button.Enabled = True
            ' Centres the close button. For Width 400 and a button 80 wide, Left = 200 - 40 = 160,
            ' and Top = Height - 30 puts it near the bottom edge.
            Folder_File_Button.Left = (Me.Width / 2) - (Folder_File_Button.Width / 2)
            Folder_File_Button.Top = Me.Height - 30
        End If
    End Sub
    ''' <summary>
    ''' The button is enabled only on ABEND and refused-request paths; a successful request closes
    ''' through Friend_File_Term_Timer instead.
    ''' </summary>
    Private Sub Folder_File_Button_Click(sender As Object, e As EventArgs) Handles Folder_File_Button.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Fires three seconds after a request reaches TERM. The timer is stopped first so it can't
    ''' tick again while the form closes and is disposed.
    ''' </summary>
    Private Sub Friend_File_Term_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_File_Term_Timer.Tick
        Friend_File_Term_Timer.Enabled = False
        Friend_File_Term_Timer.Dispose()
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Runs one stage of the current request per tick. The timer is stopped on entry so a slow
    ''' stage can't overlap the next tick, and it is re-armed at the end only while
    ''' dtFile_Access_Mode is neither TERM nor ABEND. Delete, rename and paste take several ticks;
    ''' copy and cut finish in one.
    ''' </summary>
    Private Sub Friend_File_Proc_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_File_Proc_Timer.Tick
        Friend_File_Proc_Timer.Enabled = False
        ' Dispatches on the request again rather than on the mode, because each request has its
        ' own sequence of stages.
        Select Case dtFile_Call_Reqest
            Case "Delete"
                ' Delete runs over two ticks: Start backs the targets up, then Delete removes the
                ' originals. Nothing is removed unless every backup in the Start tick succeeded.
                Select Case dtFile_Access_Mode
                    Case "Start"
                        Select Case dtFile_Call_Index_ID
                            ' A deletes every entry marked Check = "C" between
                            ' dtFolder_Data_Start_Entry and dtFolder_Data_Ended_Entry. The marks
                            ' are counted first so that an empty selection aborts with a warning.
                            Case "A"
                                dtFile_Copy_Entry = 0
                                ' Entry numbers are 1-based while dtFolder_Data_Dmy is 0-based,
                                ' hence the - 1. With start 3, end 7 and entries 4 and 6 checked,
                                ' elements 3 and 5 are read and the count is 2.
                                For dtFolder_Proc_Entry = dtFolder_Data_Start_Entry To dtFolder_Data_Ended_Entry
                                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                                        dtFile_Copy_Entry = dtFile_Copy_Entry + 1
                                    End If
                                Next
                                If dtFile_Copy_Entry > 0 Then
                                    Call Friend_File_Access_Menu_Index_Delete_Proc()
                                Else
                                    Folder_File_Proc_Label.Text = "*W フォルダ、ファイル情報の削除" & Chr(13) & Chr(10) & "インデックスが選択されてません。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "削除処理を中断しました。"
                                    dtFile_IO_Status = "E"
                                End If
                            ' F and P act on the single entry dtFile_Call_Folder_Entry. It is
                            ' loaded into dtFile_Folder, changed there, and written back so a
                            ' status change such as D reaches the array.
                            Case "F", "P"
                                dtFile_Folder = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1)
                                Call Friend_File_Access_Menu_Folder_Delete_Proc()
                                dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1) = dtFile_Folder
                                ' Gives single-entry requests a count of 1, matching the one item
                                ' handled.
                                dtFile_Copy_Entry = 1
                        End Select
                        ' The next stage is set from dtFile_IO_Status here as well. This is also
                        ' how the empty-selection warning above becomes ABEND, since no helper ran
                        ' to set the mode in that case.
                        If dtFile_IO_Status = "N" Then
                            dtFile_Access_Mode = "Delete"
                        Else
                            dtFile_Access_Mode = "ABEND"
                        End If
                    ' Second tick. For F and P, dtFile_Folder still holds the entry loaded in the
                    ' Start tick, because it is a shared field, so it is used without reloading
                    ' and then written back.
                    Case "Delete"
                        Select Case dtFile_Call_Index_ID
                            Case "A"
                                Call Friend_File_Access_Menu_Index_Delete_Proc()
                            Case "F", "P"
                                Call Friend_File_Access_Menu_Folder_Delete_Proc()
                                dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1) = dtFile_Folder
                        End Select
                        If dtFile_IO_Status = "N" Then
                            dtFile_Access_Mode = "TERM"
                        Else
                            dtFile_Access_Mode = "ABEND"
                        End If
                End Select
            Case "Copy"
                ' Copy finishes in one tick. The stack is read first, and if its mode is anything
                ' other than N it is passed to the initialise routine before new paths are
                ' stacked.
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                If drCooperation_Mode <> "N" Then
                    Call Friend_Module_Registry_Sub_Cooperation_Initilaize()
                End If
                If dtFile_IO_Status = "N" Then
                    ' Marks the stack as a copy (C); a later paste reads this to decide whether
                    ' the originals are deleted afterwards.
                    drCooperation_Mode = "C"
                    Select Case dtFile_Call_Index_ID
                        Case "A"
                            dtFile_Copy_Entry = 0
                            For dtFolder_Proc_Entry = dtFolder_Data_Start_Entry To dtFolder_Data_Ended_Entry
                                If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                                    dtFile_Copy_Entry = dtFile_Copy_Entry + 1
                                End If
                            Next
                            ' The stack has 20 slots, drCooperation_Data_01 to _20, so a selection
                            ' of 21 or more is refused before anything is stacked. Exactly 20
                            ' checked entries are still accepted.
                            If dtFile_Copy_Entry <= 20 Then
                                Call Friend_File_Access_Menu_Folder_Copy_Proc()
                            Else
                                dtFile_Copy_Entry = dtFile_Copy_Entry
                                Folder_File_Proc_Label.Text = "*W フォルダ、ファイル情報のコピー" & Chr(13) & Chr(10) & "コピー情報スタックエントリがオーバフローします。" & Chr(13) & Chr(10) _
                                    & Chr(13) & Chr(10) & dtFile_Copy_Entry & " / 20 Entry" & Chr(13) & Chr(10) & "コピー処理を実行できません。"
                                dtFile_IO_Status = "E"
                            End If
                        ' F and P stack one path, so they don't need the 20-slot check.
                        Case "F", "P"
                            dtFile_Folder = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1)
                            Call Friend_File_Access_Menu_Folder_Copy_Proc()
                            dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1) = dtFile_Folder
                    End Select
                End If
                ' Replaces the helper's message with a summary whose count is drCooperation_Entry,
                ' the stack size after the appends.
                If dtFile_IO_Status = "N" Then
                    Folder_File_Proc_Label.Text = "*I フォルダ、ファイル情報のコピー" & Chr(13) & Chr(10) & "コピー情報のスタックが終了しました。" _
                        & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                        & "スタックエントリ　：　" & drCooperation_Entry & " Entry" _
                        & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "コピー情報の貼り付けを実行して下さい。"
                    ' Copy needs no further tick, so it goes straight to TERM and the close timer.
                    dtFile_Access_Mode = "TERM"
                Else
                    dtFile_Access_Mode = "ABEND"
                End If
            ' Rename takes three ticks: back up the item, copy it under the name in
            ' dtFile_ReName_File_Name, then delete the original. dtFile_Folder is reloaded from
            ' the array each tick and written back after the helper returns.
            Case "ReName"
                Select Case dtFile_Call_Index_ID
                    Case "F", "P"
                        dtFile_Folder = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1)
                        Call Friend_File_Access_Menu_Folder_ReName_Proc()
                        dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1) = dtFile_Folder
                End Select
            ' Cut mirrors Copy but marks the stack R. A later paste treats R as a move: it backs
            ' up, copies, and then deletes the originals.
            Case "Cut"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                If drCooperation_Mode <> "N" Then
                    Call Friend_Module_Registry_Sub_Cooperation_Initilaize()
                End If
                If dtFile_IO_Status = "N" Then
                    drCooperation_Mode = "R"
                    Select Case dtFile_Call_Index_ID
                        Case "A"
                            dtFile_Copy_Entry = 0
                            For dtFolder_Proc_Entry = dtFolder_Data_Start_Entry To dtFolder_Data_Ended_Entry
                                If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                                    dtFile_Copy_Entry = dtFile_Copy_Entry + 1
                                End If
                            Next
                            ' Same 20-slot limit as copy, for the same reason.
                            If dtFile_Copy_Entry <= 20 Then
                                Call Friend_File_Access_Menu_Folder_Cut_Proc()
                            Else
                                dtFile_Copy_Entry = dtFile_Copy_Entry
                                Folder_File_Proc_Label.Text = "*W フォルダ、ファイル情報の切り取り" & Chr(13) & Chr(10) & "切り取り情報のスタックエントリがオーバフローします。" & Chr(13) & Chr(10) _
                                    & Chr(13) & Chr(10) & dtFile_Copy_Entry & " / 20 Entry" & Chr(13) & Chr(10) & "切り取り処理を実行できません。"
                                dtFile_IO_Status = "E"
                            End If
                        Case "F", "P"
                            dtFile_Folder = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1)
                            Call Friend_File_Access_Menu_Folder_Cut_Proc()
                            dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1) = dtFile_Folder
                    End Select
                End If
                ' As with copy, cut completes here in one tick and the message gives the stack
                ' size.
                If dtFile_IO_Status = "N" Then
                    Folder_File_Proc_Label.Text = "*I フォルダ、ファイル情報の切り取り" & Chr(13) & Chr(10) _
                        & "切り取り情報のスタックが終了しました。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                        & "スタックエントリ　：　" & drCooperation_Entry & " Entry" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                        & "切り取り情報の貼り付けを実行して下さい。"
                    dtFile_Access_Mode = "TERM"
                Else
                    dtFile_Access_Mode = "ABEND"
                End If
            ' Paste reads the stack saved by an earlier copy or cut, and the stack is read again
            ' on every tick of the paste. It proceeds only when the mode is R or C and at least
            ' one entry is stacked. VB evaluates And before Or, so the test is (R and > 0) or (C
            ' and > 0).
            Case "Paste"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                If drCooperation_Mode = "R" And drCooperation_Entry > 0 Or drCooperation_Mode = "C" And drCooperation_Entry > 0 Then
                    If dtFile_IO_Status = "N" Then
                        ' This label is rewritten on every paste tick before the call, and the
                        ' stage messages inside the helper then overwrite it.
                        Select Case drCooperation_Mode
                            Case "C"
                                Folder_File_Proc_Label.Text = "*W フォルダ、ファイル情報の貼り付け" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                                    & "コピー情報の貼り付け　" & drCooperation_Entry & " Entry"
                            Case "R"
                                Folder_File_Proc_Label.Text = "*W フォルダ、ファイル情報の貼り付け" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                                    & "切り取り情報の貼り付け　" & drCooperation_Entry & " Entry"
                        End Select
                        ' Called again on later ticks with dtFile_Access_Mode moved on to Copy
                        ' and, for a cut, to Delete.
                        Call Friend_File_Access_Menu_Paste_Folder_Proc()
                    End If
                Else
                    ' A stack with no entries, or with a mode other than R or C, ends at once and
                    ' shows the mode and entry count that were read.
                    Folder_File_Proc_Label.Text = "*W フォルダ、ファイル情報の貼り付け" & Chr(13) & Chr(10) _
                        & "貼り付け情報のスタックエントリが無効です。" & Chr(13) & Chr(10) _
                        & drCooperation_Mode & " , " & drCooperation_Entry _
                        & " Entry" & Chr(13) & Chr(10) _
                        & "貼り付けを中断します。"
                    dtFile_Access_Mode = "ABEND"
                    dtFile_IO_Status = "E"
                End If
            ' Load does not arm the timer for unknown requests, so this branch is a fallback that
            ' ends with ABEND.
            Case Else
                Folder_File_Title_Label.Text = "選択インデックス　フォルダ、ファイルの操作"
                Folder_File_Proc_Label.Text = "未サポートのリクエストです。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "リクエスト　" & dtFile_Call_Reqest
                dtFile_Access_Mode = "ABEND"
                dtFile_IO_Status = "E"
        End Select
        ' ABEND leaves the form open with the close button centred near the bottom. TERM appends a
        ' completion line and hands over to the three-second close timer. Any other mode means
        ' stages remain, so the timer is re-armed for another tick one second later.
        If dtFile_Access_Mode = "ABEND" Then
            Folder_File_Button.Enabled = True
            Folder_File_Button.Left = (Me.Width / 2) - (Folder_File_Button.Width / 2)
            Folder_File_Button.Top = Me.Height - 30
        ElseIf dtFile_Access_Mode = "TERM" Then
            Folder_File_Proc_Label.Text = Folder_File_Proc_Label.Text & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "*** リクエストが終了しました。 ***"
            Friend_File_Term_Timer.Enabled = True
        Else
            Friend_File_Proc_Timer.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Deletes the single entry in dtFile_Folder over two calls chosen by dtFile_Access_Mode: Start
    ''' copies it into the backup directory, and Delete removes the original. The branch follows
    ''' dtFile_Folder.ID, F for a file and P for a folder. Any other ID does nothing and leaves
    ''' dtFile_IO_Status at N, so the caller still advances.
    ''' </summary>
    Private Sub Friend_File_Access_Menu_Folder_Delete_Proc()
        ' Only the time of day goes into backup names; 14:05:09 gives 140509. Two backups of the
        ' same name made within one second therefore get the same target path in
        ' dcProgram_BackUp_Dir_Date.
        Dim wrDTM As DateTime = DateTime.Now              '日時の取得
        Dim wrFile_DTM As String = wrDTM.ToString("HHmmss")
        ' Reset on every call, so only this call's outcome decides the next stage.
        dtFile_IO_Status = "N"
        Select Case dtFile_Folder.ID
            Case "F"
                Select Case dtFile_Access_Mode
                    Case "Start"
                        ' The Org and BackUp fields are shared with the copy, delete and message
                        ' routines, which read them instead of taking parameters. They must
                        ' therefore be set before those calls.
                        dtFile_Org_Path = dtFile_Folder.Path
                        dtFile_Org_Dir = dtFile_Folder.Dir
                        dtFile_Org_Name = dtFile_Folder.Name
                        dtFile_Org_File_Name = dtFile_Folder.File_Name
                        dtFile_Org_Kaku = dtFile_Folder.File_Kaku
                        dtFile_BackUp_Kaku = dtFile_Org_Kaku
                        ' The backup keeps the original name and inserts _Del(time): a name of
                        ' memo at 14:05:09 becomes memo_Del(140509), with dtFile_BackUp_Kaku
                        ' appended as is.
                        dtFile_BackUp_File_Name = dtFile_Org_Name & "_Del(" & wrFile_DTM & ")" & dtFile_BackUp_Kaku
                        dtFile_BackUp_Name = dtFile_Org_Name & "_Del(" & wrFile_DTM & ")"
                        dtFile_BackUp_Dir = dcProgram_BackUp_Dir_Date
                        dtFile_BackUp_Path = dtFile_BackUp_Dir & "\" & dtFile_BackUp_File_Name
                        Call Friend_File_Access_BackUp_File_Copy()
                        If dtFile_IO_Status = "N" Then
                            ' On success the following tick performs the delete. On failure the
                            ' message explains why and the mode goes to ABEND below, so the
                            ' original is kept.
                            dtFile_Access_Mode = "Delete"
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*I フォルダ情報の削除(バックアップ・コピー)" _
                            & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                            & pvMsg_File_Dir & Chr(13) & Chr(10) _
                            & pvMsg_File_Name
                        Else
                            ' Each message routine must run before the label is built, because the
                            ' label reads the pvMsg_* fields they fill.
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W ファイル情報の削除(バックアップ・コピー)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためファイル削除を中断します。"
                            dtFile_IO_Status = "E"
                        End If
                    Case "Delete"
                        ' Only the path is refreshed for the delete. The directory and name used
                        ' in the messages still come from the Start call, which loaded them from
                        ' the same entry.
                        dtFile_Org_Path = dtFile_Folder.Path
                        Call Friend_File_Access_Org_File_Delete()
                        If dtFile_IO_Status = "N" Then
                            ' Status D is copied back into dtFolder_Data_Dmy by the timer tick
                            ' after this returns.
                            dtFile_Folder.Status = "D"
                            dtFile_Access_Mode = "TERM"
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*I フォルダ情報の削除(オリジナル削除)" _
                            & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                            & pvMsg_File_Dir & Chr(13) & Chr(10) _
                            & pvMsg_File_Name
                        Else
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W ファイル情報の削除(オリジナル削除)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためファイル削除を中断します。"
                            dtFile_IO_Status = "E"
                        End If
                End Select
                ' Any failure in either stage ends the request; ABEND is what the timer tick uses
                ' to stop and show the close button.
                If dtFile_IO_Status <> "N" Then
                    dtFile_Access_Mode = "ABEND"
                End If
            ' Folder variant: the backup name has no extension, and directory copy and delete
            ' handle the whole tree.
            Case "P"
                Select Case dtFile_Access_Mode
                    Case "Start"
                        dtFile_Org_Path = dtFile_Folder.Path
                        dtFile_Org_Dir = dtFile_Folder.Dir
                        dtFile_Org_Name = dtFile_Folder.Name
                        dtFile_Org_File_Name = dtFile_Folder.File_Name
                        ' File_Name and Name get the same value because a folder name has no
                        ' extension part here.
                        dtFile_BackUp_File_Name = dtFile_Org_Name & "_Del(" & wrFile_DTM & ")"
                        dtFile_BackUp_Name = dtFile_Org_Name & "_Del(" & wrFile_DTM & ")"
                        dtFile_BackUp_Dir = dcProgram_BackUp_Dir_Date
                        dtFile_BackUp_Path = dtFile_BackUp_Dir & "\" & dtFile_BackUp_File_Name
                        Call Friend_File_Access_BackUp_Directory_Copy()
                        If dtFile_IO_Status = "N" Then
                            dtFile_Access_Mode = "Delete"
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*I フォルダ情報の削除(バックアップ・コピー)" _
                            & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                            & pvMsg_File_Dir & Chr(13) & Chr(10) _
                            & pvMsg_File_Name
                        Else
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W フォルダ情報の削除(バックアップ・コピー)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためフォルダ削除を中断します。"
                            dtFile_IO_Status = "E"
                        End If
                    Case "Delete"
                        dtFile_Org_Path = dtFile_Folder.Path
                        ' Removes the whole folder at dtFile_Org_Path, only after the Start call's
                        ' backup succeeded.
                        Call Friend_File_Access_Org_Directory_Delete()
                        If dtFile_IO_Status = "N" Then
                            dtFile_Folder.Status = "D"
                            dtFile_Access_Mode = "TERM"
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*I フォルダ情報の削除(オリジナル削除)" _
                            & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                            & pvMsg_File_Dir & Chr(13) & Chr(10) _
                            & pvMsg_File_Name
                        Else
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W フォルダ情報の削除(オリジナル削除)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためフォルダ削除を中断します。"
                            dtFile_IO_Status = "E"
                        End If
                End Select
                If dtFile_IO_Status <> "N" Then
                    dtFile_Access_Mode = "ABEND"
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Deletes every checked entry in the display range over two calls. Start backs each entry up
    ''' without clearing its mark, so the Delete call finds the same set again. Delete clears each
    ''' mark, removes the original and sets Status D. The first failure in either pass stops the
    ''' loop. Because deletion happens only in the second pass, a backup failure leaves every
    ''' original in place.
    ''' </summary>
    Private Sub Friend_File_Access_Menu_Index_Delete_Proc()
        Dim wrDTM As DateTime = DateTime.Now              '日時の取得
        Dim wrFile_DTM As String = wrDTM.ToString("HHmmss")
        Select Case dtFile_Access_Mode
            Case "Start"
                Folder_File_Proc_Label.Text = "*I フォルダ情報の削除(バックアップ・コピー)" & Chr(13) & Chr(10) _
                    & Chr(13) & Chr(10) _
                    & "バックアップエントリ : " & dtFile_Copy_Entry & " Entry"
                ' Every entry in the pass shares the timestamp taken at method entry, so each
                ' backup name in this call carries the same time.
                For dtFolder_Proc_Entry = dtFolder_Data_Start_Entry To dtFolder_Data_Ended_Entry
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                        dtFile_Folder = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFile_Org_Path = dtFile_Folder.Path
                        dtFile_Org_Dir = dtFile_Folder.Dir
                        dtFile_Org_Name = dtFile_Folder.Name
                        dtFile_Org_File_Name = dtFile_Folder.File_Name
                        ' Reset for each entry so that entry's own result decides whether the loop
                        ' goes on. An entry whose ID is neither F nor P is passed over with N.
                        dtFile_IO_Status = "N"
                        Select Case dtFile_Folder.ID
                            Case "F"
                                dtFile_Org_Kaku = dtFile_Folder.File_Kaku
                                dtFile_BackUp_Kaku = dtFile_Org_Kaku
                                ' Same naming as the single-entry delete: name, _Del(time), then
                                ' the extension field as stored.
                                dtFile_BackUp_File_Name = dtFile_Org_Name & "_Del(" & wrFile_DTM & ")" & dtFile_BackUp_Kaku
                                dtFile_BackUp_Name = dtFile_Org_Name & "_Del(" & wrFile_DTM & ")"
                                dtFile_BackUp_Dir = dcProgram_BackUp_Dir_Date
                                dtFile_BackUp_Path = dtFile_BackUp_Dir & "\" & dtFile_BackUp_File_Name
                                Call Friend_File_Access_BackUp_File_Copy()
                                If dtFile_IO_Status <> "N" Then
                                    Call Friend_File_Access_Form_Msg_IO_Error()
                                    Call Friend_File_Access_Form_Msg_File_Dir()
                                    Call Friend_File_Access_Form_Msg_File_Name()
                                    Folder_File_Proc_Label.Text = "*W ファイル情報の削除(バックアップ・コピー)" & Chr(13) & Chr(10) _
                                        & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                        & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                        & pvMsg_File_Name _
                                        & Chr(13) & Chr(10) & "障害が発生したためファイル削除を中断します。"
                                    dtFile_IO_Status = "E"
                                    Exit For
                                End If
                            Case "P"
                                dtFile_BackUp_File_Name = dtFile_Org_Name & "_Del(" & wrFile_DTM & ")"
                                dtFile_BackUp_Name = dtFile_Org_Name & "_Del(" & wrFile_DTM & ")"
                                dtFile_BackUp_Dir = dcProgram_BackUp_Dir_Date
                                dtFile_BackUp_Path = dtFile_BackUp_Dir & "\" & dtFile_BackUp_File_Name
                                Call Friend_File_Access_BackUp_Directory_Copy()
                                If dtFile_IO_Status <> "N" Then
                                    Call Friend_File_Access_Form_Msg_IO_Error()
                                    Call Friend_File_Access_Form_Msg_File_Dir()
                                    Call Friend_File_Access_Form_Msg_File_Name()
                                    Folder_File_Proc_Label.Text = "*W フォルダ情報の削除(バックアップ・コピー)" & Chr(13) & Chr(10) _
                                        & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                        & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                        & pvMsg_File_Name _
                                        & Chr(13) & Chr(10) & "障害が発生したためフォルダ削除を中断します。"
                                    dtFile_IO_Status = "E"
                                    Exit For
                                End If
                        End Select
                    End If
                Next
                ' N here means every checked entry was backed up, so the next call may delete
                ' them.
                If dtFile_IO_Status = "N" Then
                    dtFile_Access_Mode = "Delete"
                Else
                    dtFile_Access_Mode = "ABEND"
                End If
            Case "Delete"
                ' dtFile_Copy_Entry still holds the count taken by the timer tick, so the message
                ' shows how many entries are about to be deleted.
                Folder_File_Proc_Label.Text = "*I フォルダ情報の削除(オリジナル削除)" & Chr(13) & Chr(10) _
                    & Chr(13) & Chr(10) _
                    & "削除エントリ　" & dtFile_Copy_Entry
                For dtFolder_Proc_Entry = dtFolder_Data_Start_Entry To dtFolder_Data_Ended_Entry
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                        ' The mark is cleared before the delete is tried, so an entry that fails
                        ' is no longer checked when the loop stops.
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = " "
                        dtFile_Folder = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFile_IO_Status = "N"
                        dtFile_Org_Path = dtFile_Folder.Path
                        dtFile_Org_Dir = dtFile_Folder.Dir
                        dtFile_Org_Name = dtFile_Folder.Name
                        dtFile_Org_File_Name = dtFile_Folder.File_Name
                        Select Case dtFile_Folder.ID
                            Case "F"
                                Call Friend_File_Access_Org_File_Delete()
                                If dtFile_IO_Status = "N" Then
                                    ' Status D goes straight into dtFolder_Data_Dmy; dtFile_Folder
                                    ' is only read in this loop.
                                    dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Status = "D"
                                Else
                                    Call Friend_File_Access_Form_Msg_IO_Error()
                                    Call Friend_File_Access_Form_Msg_File_Dir()
                                    Call Friend_File_Access_Form_Msg_File_Name()
                                    Folder_File_Proc_Label.Text = "*W ファイル情報の削除(オリジナル削除)" & Chr(13) & Chr(10) _
                                        & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                        & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                        & pvMsg_File_Name _
                                        & Chr(13) & Chr(10) & "障害が発生したためファイル削除を中断します。"
                                    dtFile_IO_Status = "E"
                                    Exit For
                                End If
                            Case "P"
                                Call Friend_File_Access_Org_Directory_Delete()
                                If dtFile_IO_Status = "N" Then
                                    dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Status = "D"
                                Else
                                    Call Friend_File_Access_Form_Msg_IO_Error()
                                    Call Friend_File_Access_Form_Msg_File_Dir()
                                    Call Friend_File_Access_Form_Msg_File_Name()
                                    Folder_File_Proc_Label.Text = "*W フォルダ情報の削除(オリジナル削除)" & Chr(13) & Chr(10) _
                                        & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                        & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                        & pvMsg_File_Name _
                                        & Chr(13) & Chr(10) & "障害が発生したためフォルダ削除を中断します。"
                                    dtFile_IO_Status = "E"
                                    Exit For
                                End If
                        End Select
                    End If
                Next
                ' Entries deleted before a failure stay deleted; the mode only says whether the
                ' whole set went through.
                If dtFile_IO_Status = "N" Then
                    dtFile_Access_Mode = "TERM"
                Else
                    dtFile_Access_Mode = "ABEND"
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Stacks paths for a later paste; no file is copied here. F and P stack the path in
    ''' dtFile_Folder. A walks the checked entries, clears each mark, stacks its path and counts it
    ''' in dtFile_Copy_Entry. The branch follows dtFile_Call_Index_ID, not dtFile_Folder.ID.
    ''' </summary>
    Private Sub Friend_File_Access_Menu_Folder_Copy_Proc()
        dtFile_IO_Status = "N"
        Select Case dtFile_Call_Index_ID
            Case "F"
                dtFile_Org_Path = dtFile_Folder.Path
                dtFile_Org_Dir = dtFile_Folder.Dir
                dtFile_Org_Name = dtFile_Folder.Name
                dtFile_Org_File_Name = dtFile_Folder.File_Name
                dtFile_Org_Kaku = dtFile_Folder.File_Kaku
                ' Must come after dtFile_Org_Path is set, because the append stores that field.
                Call Friend_File_Access_Menu_Registry_Copy_Make_Proc()
                Call Friend_File_Access_Form_Msg_File_Dir()
                Call Friend_File_Access_Form_Msg_File_Name()
                Folder_File_Proc_Label.Text = "*I ファイル情報のコピー" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & pvMsg_File_Dir & Chr(13) & Chr(10) _
                    & pvMsg_File_Name & Chr(13) & Chr(10) _
                    & "コピー情報のスタックが終了しました。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "スタックエントリ　：　" & drCooperation_Entry & " Entry" & Chr(13) & Chr(10) _
                    & "コピー情報の貼り付けを実行して下さい。"
            Case "A"
                dtFile_Copy_Entry = 0
                For dtFolder_Proc_Entry = dtFolder_Data_Start_Entry To dtFolder_Data_Ended_Entry
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                        ' Clearing the mark means a later copy request picks these entries up only
                        ' if they are checked again.
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = " "
                        dtFile_Folder = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFile_Org_Path = dtFile_Folder.Path
                        ' Only the path is needed for stacking, so this loop skips the other Org
                        ' fields and the per-entry messages.
                        Call Friend_File_Access_Menu_Registry_Copy_Make_Proc()
                        dtFile_Copy_Entry = dtFile_Copy_Entry + 1
                    End If
                Next
                Folder_File_Proc_Label.Text = "*I ファイル情報のコピー" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & Chr(13) & Chr(10) _
                    & "コピー情報のスタックが終了しました。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "スタックエントリ　：　" & drCooperation_Entry & " Entry" & Chr(13) & Chr(10) _
                    & "コピー情報の貼り付けを実行して下さい。"
            Case "P"
                dtFile_Org_Path = dtFile_Folder.Path
                dtFile_Org_Dir = dtFile_Folder.Dir
                dtFile_Org_Name = dtFile_Folder.Name
                dtFile_Org_File_Name = dtFile_Folder.File_Name
                Call Friend_File_Access_Menu_Registry_Copy_Make_Proc()
                Call Friend_File_Access_Form_Msg_File_Dir()
                Call Friend_File_Access_Form_Msg_File_Name()
                Folder_File_Proc_Label.Text = "*I フォルダ情報のコピー" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & pvMsg_File_Dir & Chr(13) & Chr(10) _
                    & pvMsg_File_Name & Chr(13) & Chr(10) _
                    & "コピー情報のスタックが終了しました。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "スタックエントリ　：　" & drCooperation_Entry & " Entry" & Chr(13) & Chr(10) _
                    & "コピー情報の貼り付けを実行して下さい。"
        End Select
    End Sub
    ''' <summary>
    ''' Appends dtFile_Org_Path to the copy stack and saves it. The stack is read again first, so
    ''' each append in the A loop builds on the previous save. A stack in a mode other than C or N
    ''' goes through the initialise routine before the append.
    ''' </summary>
    Private Sub Friend_File_Access_Menu_Registry_Copy_Make_Proc()
        Call Friend_Module_Registry_Sub_Cooperation_Input()
        If drCooperation_Mode <> "C" And drCooperation_Mode <> "N" Then
            Call Friend_Module_Registry_Sub_Cooperation_Initilaize()
        End If
        ' Set after the read so the saved stack is always marked C, whatever mode was read.
        drCooperation_Mode = "C"
        ' Entry numbers map onto the 20 named slots: with 2 entries stacked, the increment gives 3
        ' and the path lands in drCooperation_Data_03. A number above 20 matches no Case, so no
        ' slot takes the path. The timer tick refuses A selections over 20 before this runs.
        drCooperation_Entry = drCooperation_Entry + 1
        Select Case drCooperation_Entry
            Case 1
                drCooperation_Data_01 = dtFile_Org_Path
            Case 2
                drCooperation_Data_02 = dtFile_Org_Path
            Case 3
                drCooperation_Data_03 = dtFile_Org_Path
            Case 4
                drCooperation_Data_04 = dtFile_Org_Path
            Case 5
                drCooperation_Data_05 = dtFile_Org_Path
            Case 6
                drCooperation_Data_06 = dtFile_Org_Path
            Case 7
                drCooperation_Data_07 = dtFile_Org_Path
            Case 8
                drCooperation_Data_08 = dtFile_Org_Path
            Case 9
                drCooperation_Data_09 = dtFile_Org_Path
            Case 10
                drCooperation_Data_10 = dtFile_Org_Path
            Case 11
                drCooperation_Data_11 = dtFile_Org_Path
            Case 12
                drCooperation_Data_12 = dtFile_Org_Path
            Case 13
                drCooperation_Data_13 = dtFile_Org_Path
            Case 14
                drCooperation_Data_14 = dtFile_Org_Path
            Case 15
                drCooperation_Data_15 = dtFile_Org_Path
            Case 16
                drCooperation_Data_16 = dtFile_Org_Path
            Case 17
                drCooperation_Data_17 = dtFile_Org_Path
            Case 18
                drCooperation_Data_18 = dtFile_Org_Path
            Case 19
                drCooperation_Data_19 = dtFile_Org_Path
            Case 20
                drCooperation_Data_20 = dtFile_Org_Path
        End Select
        ' Saved after each append; the next append and any later paste start from what is saved
        ' here.
        Call Friend_Module_Registry_Sub_Cooperation_Save()
    End Sub
    ''' <summary>
    ''' Same stacking as the copy routine, but through the cut append, which marks the stack R.
    ''' Unlike the copy routine, A here leaves dtFile_Copy_Entry alone.
    ''' </summary>
    Private Sub Friend_File_Access_Menu_Folder_Cut_Proc()
        dtFile_IO_Status = "N"
        Select Case dtFile_Call_Index_ID
            Case "F"
                dtFile_Org_Path = dtFile_Folder.Path
                dtFile_Org_Dir = dtFile_Folder.Dir
                dtFile_Org_Name = dtFile_Folder.Name
                dtFile_Org_File_Name = dtFile_Folder.File_Name
                dtFile_Org_Kaku = dtFile_Folder.File_Kaku
                Call Friend_File_Access_Menu_Registry_Cut_Make_Proc()
                Call Friend_File_Access_Form_Msg_File_Dir()
                Call Friend_File_Access_Form_Msg_File_Name()
                Folder_File_Proc_Label.Text = "*I ファイル情報の切り取り" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & pvMsg_File_Dir & Chr(13) & Chr(10) _
                    & pvMsg_File_Name & Chr(13) & Chr(10) _
                    & "切り取り情報のスタックが終了しました。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "スタックエントリ　：　" & drCooperation_Entry & " Entry" & Chr(13) & Chr(10) _
                    & "切り取り情報の貼り付けを実行して下さい。"
            Case "A"
                For dtFolder_Proc_Entry = dtFolder_Data_Start_Entry To dtFolder_Data_Ended_Entry
                    If dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = "C" Then
                        ' Clearing the mark keeps a later request from stacking the same entry
                        ' again unless it is checked anew.
                        dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1).Check = " "
                        dtFile_Folder = dtFolder_Data_Dmy(dtFolder_Proc_Entry - 1)
                        dtFile_Org_Path = dtFile_Folder.Path
                        dtFile_Org_Dir = dtFile_Folder.Dir
                        dtFile_Org_Name = dtFile_Folder.Name
                        dtFile_Org_File_Name = dtFile_Folder.File_Name
                        Call Friend_File_Access_Menu_Registry_Cut_Make_Proc()
                    End If
                Next
                Folder_File_Proc_Label.Text = "*I フォルダ、ファイル情報の切り取り" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & Chr(13) & Chr(10) _
                    & "切り取り情報のスタックが終了しました。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "スタックエントリ　：　" & drCooperation_Entry & " Entry" & Chr(13) & Chr(10) _
                    & "切り取り情報の貼り付けを実行して下さい。"
            Case "P"
                dtFile_Org_Path = dtFile_Folder.Path
                dtFile_Org_Dir = dtFile_Folder.Dir
                dtFile_Org_Name = dtFile_Folder.Name
                dtFile_Org_File_Name = dtFile_Folder.File_Name
                Call Friend_File_Access_Menu_Registry_Cut_Make_Proc()
                Call Friend_File_Access_Form_Msg_File_Dir()
                Call Friend_File_Access_Form_Msg_File_Name()
                Folder_File_Proc_Label.Text = "*I フォルダ情報の切り取り" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & pvMsg_File_Dir & Chr(13) & Chr(10) _
                    & pvMsg_File_Name & Chr(13) & Chr(10) _
                    & "切り取り情報のスタックが終了しました。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "スタックエントリ　：　" & drCooperation_Entry & " Entry" & Chr(13) & Chr(10) _
                    & "切り取り情報の貼り付けを実行して下さい。"
        End Select
    End Sub
    ''' <summary>
    ''' Cut counterpart of the copy append. A stack read as C, or as anything but R or N, goes
    ''' through the initialise routine before a cut path is added. With 4 entries stacked, the next
    ''' path goes to drCooperation_Data_05.
    ''' </summary>
    Private Sub Friend_File_Access_Menu_Registry_Cut_Make_Proc()
        Call Friend_Module_Registry_Sub_Cooperation_Input()
        If drCooperation_Mode <> "R" And drCooperation_Mode <> "N" Then
            Call Friend_Module_Registry_Sub_Cooperation_Initilaize()
        End If
        ' R is what the paste routine tests to add the backup and delete stages around the copy.
        drCooperation_Mode = "R"
        drCooperation_Entry = drCooperation_Entry + 1
        Select Case drCooperation_Entry
            Case 1
                drCooperation_Data_01 = dtFile_Org_Path
            Case 2
                drCooperation_Data_02 = dtFile_Org_Path
            Case 3
                drCooperation_Data_03 = dtFile_Org_Path
            Case 4
                drCooperation_Data_04 = dtFile_Org_Path
            Case 5
                drCooperation_Data_05 = dtFile_Org_Path
            Case 6
                drCooperation_Data_06 = dtFile_Org_Path
            Case 7
                drCooperation_Data_07 = dtFile_Org_Path
            Case 8
                drCooperation_Data_08 = dtFile_Org_Path
            Case 9
                drCooperation_Data_09 = dtFile_Org_Path
            Case 10
                drCooperation_Data_10 = dtFile_Org_Path
            Case 11
                drCooperation_Data_11 = dtFile_Org_Path
            Case 12
                drCooperation_Data_12 = dtFile_Org_Path
            Case 13
                drCooperation_Data_13 = dtFile_Org_Path
            Case 14
                drCooperation_Data_14 = dtFile_Org_Path
            Case 15
                drCooperation_Data_15 = dtFile_Org_Path
            Case 16
                drCooperation_Data_16 = dtFile_Org_Path
            Case 17
                drCooperation_Data_17 = dtFile_Org_Path
            Case 18
                drCooperation_Data_18 = dtFile_Org_Path
            Case 19
                drCooperation_Data_19 = dtFile_Org_Path
            Case 20
                drCooperation_Data_20 = dtFile_Org_Path
        End Select
        Call Friend_Module_Registry_Sub_Cooperation_Save()
    End Sub
    ''' <summary>
    ''' Renames by copying and deleting over three calls chosen by dtFile_Access_Mode. Start backs
    ''' the original up as name_ReName(time). ReName copies it into its own directory under
    ''' dtFile_ReName_File_Name. Delete removes the original. Each stage runs only after the one
    ''' before it succeeded, and deletion is last, so a failure leaves the original in place.
    ''' </summary>
    Private Sub Friend_File_Access_Menu_Folder_ReName_Proc()
        Dim wrDTM As DateTime = DateTime.Now              '日時の取得
        Dim wrFile_DTM As String = wrDTM.ToString("HHmmss")
        dtFile_IO_Status = "N"
        Select Case dtFile_Folder.ID
            Case "F"
                Select Case dtFile_Access_Mode
                    Case "Start"
                        dtFile_Org_Path = dtFile_Folder.Path
                        dtFile_Org_Dir = dtFile_Folder.Dir
                        dtFile_Org_Name = dtFile_Folder.Name
                        dtFile_Org_File_Name = dtFile_Folder.File_Name
                        dtFile_Org_Kaku = dtFile_Folder.File_Kaku
                        dtFile_BackUp_Kaku = dtFile_Org_Kaku
                        ' Example: memo at 14:05:09 is backed up as memo_ReName(140509), followed
                        ' by the stored extension.
                        dtFile_BackUp_File_Name = dtFile_Org_Name & "_ReName(" & wrFile_DTM & ")" & dtFile_BackUp_Kaku
                        dtFile_BackUp_Name = dtFile_Org_Name & "_ReName(" & wrFile_DTM & ")"
                        dtFile_BackUp_Dir = dcProgram_BackUp_Dir_Date
                        dtFile_BackUp_Path = dtFile_BackUp_Dir & "\" & dtFile_BackUp_File_Name
                        Call Friend_File_Access_BackUp_File_Copy()
                        If dtFile_IO_Status = "N" Then
                            ' The rename itself waits for the next tick, so the backup message
                            ' shows for a second first.
                            dtFile_Access_Mode = "ReName"
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W ファイル情報のリネーム(バックアップ・コピー)" & Chr(13) & Chr(10) _
                                & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name
                        Else
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W ファイル情報のリネーム(バックアップ・コピー)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためファイルリネームを中断します。"
                            dtFile_IO_Status = "E"
                        End If
                    Case "ReName"
                        ' The new name is taken whole from dtFile_ReName_File_Name with no
                        ' extension appended, so it must already include one. The target stays in
                        ' dtFile_Org_Dir, which was set in the Start call.
                        dtFile_Copy_File_Name = dtFile_ReName_File_Name
                        dtFile_Copy_Dir = dtFile_Org_Dir
                        dtFile_Copy_Path = dtFile_Org_Dir & "\" & dtFile_Copy_File_Name
                        Call Friend_File_Access_ReName_File_Copy()
                        If dtFile_IO_Status = "N" Then
                            ' The original is deleted only after the copy under the new name
                            ' exists, so the item is never missing in between.
                            dtFile_Access_Mode = "Delete"
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Call Friend_File_Access_Form_Msg_Copy_File_Name()
                            Folder_File_Proc_Label.Text = "*W ファイル情報のリネーム(リネーム)" & Chr(13) & Chr(10) _
                                & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name & Chr(13) & Chr(10) _
                                & "リネーム" & Chr(13) & Chr(10) _
                                & pvMsg_Copy_File_Name
                        Else
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Call Friend_File_Access_Form_Msg_Copy_File_Name()
                            Folder_File_Proc_Label.Text = "*W ファイル情報のリネーム(リネーム)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name & Chr(13) & Chr(10) _
                                & "リネーム" & Chr(13) & Chr(10) _
                                & pvMsg_Copy_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためファイルリネームを中断します。"
                            dtFile_IO_Status = "E"
                        End If
                    Case "Delete"
                        ' dtFile_Org_Path still holds the path set in the Start call, because
                        ' nothing between ticks reloads it.
                        Call Friend_File_Access_Org_File_Delete()
                        If dtFile_IO_Status = "N" Then
                            dtFile_Access_Mode = "TERM"
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W ファイル情報のリネーム(オリジナル削除)" & Chr(13) & Chr(10) _
                                & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name
                        Else
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W ファイル情報のリネーム(オリジナル削除)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためオリジナルファイルの削除を中断します。"
                            dtFile_IO_Status = "E"
                        End If
                End Select
            ' The folder rename follows the same three stages with directory copy and delete; its
            ' backup name has no extension.
            Case "P"
                Select Case dtFile_Access_Mode
                    Case "Start"
                        dtFile_Org_Path = dtFile_Folder.Path
                        dtFile_Org_Dir = dtFile_Folder.Dir
                        dtFile_Org_Name = dtFile_Folder.Name
                        dtFile_Org_File_Name = dtFile_Folder.File_Name
                        dtFile_BackUp_File_Name = dtFile_Org_Name & "_ReName(" & wrFile_DTM & ")"
                        dtFile_BackUp_Name = dtFile_Org_Name & "_ReName(" & wrFile_DTM & ")"
                        dtFile_BackUp_Dir = dcProgram_BackUp_Dir_Date
                        dtFile_BackUp_Path = dtFile_BackUp_Dir & "\" & dtFile_BackUp_File_Name
                        Call Friend_File_Access_BackUp_Directory_Copy()
                        If dtFile_IO_Status = "N" Then
                            dtFile_Access_Mode = "ReName"
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W フォルダ情報のリネーム(バックアップ・コピー)" & Chr(13) & Chr(10) _
                                & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name
                        Else
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W フォルダ情報のリネーム(バックアップ・コピー)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためフォルダリネームを中断します。"
                            dtFile_IO_Status = "E"
                        End If
                    Case "ReName"
                        ' The new folder is created beside the original in dtFile_Org_Dir.
                        dtFile_Copy_File_Name = dtFile_ReName_File_Name
                        dtFile_Copy_Dir = dtFile_Org_Dir
                        dtFile_Copy_Path = dtFile_Org_Dir & "\" & dtFile_Copy_File_Name
                        Call Friend_File_Access_ReName_Directory_Copy()
                        If dtFile_IO_Status = "N" Then
                            dtFile_Access_Mode = "Delete"
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W フォルダ情報のリネーム(コピー)" & Chr(13) & Chr(10) _
                                & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name
                        Else
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W フォルダ情報のリネーム(コピー)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためフォルダリネームを中断します。"
                            dtFile_IO_Status = "E"
                        End If
                    Case "Delete"
                        Call Friend_File_Access_Org_Directory_Delete()
                        If dtFile_IO_Status = "N" Then
                            dtFile_Access_Mode = "TERM"
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W フォルダ情報のリネーム(オリジナル削除)" & Chr(13) & Chr(10) _
                                & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name
                        Else
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W フォルダ情報のリネーム(オリジナル削除)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためフォルダリネームを中断します。"
                            dtFile_IO_Status = "E"
                        End If
                End Select
        End Select
        ' One check after all stages turns any E into ABEND.
        If dtFile_IO_Status <> "N" Then
            dtFile_Access_Mode = "ABEND"
        End If
    End Sub
    ''' <summary>
    ''' Pastes the stacked paths into dtFile_Call_Paste_Dir over up to three calls. For a copy stack
    ''' (C), Start just moves on; for a cut stack (R), Start backs every source up first. Copy
    ''' copies each source under a free name. Delete, used only for a cut, removes the sources. A
    ''' slot path that is neither an existing file nor an existing folder is skipped in each pass.
    ''' </summary>
    Private Sub Friend_File_Access_Menu_Paste_Folder_Proc()
        Dim wrDTM As DateTime = DateTime.Now              '日時の取得
        ' Every backup in the Start pass shares this timestamp.
        Dim wrFile_DTM As String = wrDTM.ToString("HHmmss")
        Select Case dtFile_Access_Mode
            Case "Start"
                Select Case drCooperation_Mode
                    Case "C"
                        ' A copy needs no backup because its sources are not removed.
                        dtFile_Access_Mode = "Copy"
                    Case "R"
                        ' Slots are read by number, 1 to drCooperation_Entry, mapping to
                        ' drCooperation_Data_01 to _20.
                        For dtFolder_Proc_Entry = 1 To drCooperation_Entry
                            Select Case dtFolder_Proc_Entry
                                Case 1
                                    dtFile_Org_Path = drCooperation_Data_01
                                Case 2
                                    dtFile_Org_Path = drCooperation_Data_02
                                Case 3
                                    dtFile_Org_Path = drCooperation_Data_03
                                Case 4
                                    dtFile_Org_Path = drCooperation_Data_04
                                Case 5
                                    dtFile_Org_Path = drCooperation_Data_05
                                Case 6
                                    dtFile_Org_Path = drCooperation_Data_06
                                Case 7
                                    dtFile_Org_Path = drCooperation_Data_07
                                Case 8
                                    dtFile_Org_Path = drCooperation_Data_08
                                Case 9
                                    dtFile_Org_Path = drCooperation_Data_09
                                Case 10
                                    dtFile_Org_Path = drCooperation_Data_10
                                Case 11
                                    dtFile_Org_Path = drCooperation_Data_11
                                Case 12
                                    dtFile_Org_Path = drCooperation_Data_12
                                Case 13
                                    dtFile_Org_Path = drCooperation_Data_13
                                Case 14
                                    dtFile_Org_Path = drCooperation_Data_14
                                Case 15
                                    dtFile_Org_Path = drCooperation_Data_15
                                Case 16
                                    dtFile_Org_Path = drCooperation_Data_16
                                Case 17
                                    dtFile_Org_Path = drCooperation_Data_17
                                Case 18
                                    dtFile_Org_Path = drCooperation_Data_18
                                Case 19
                                    dtFile_Org_Path = drCooperation_Data_19
                                Case 20
                                    dtFile_Org_Path = drCooperation_Data_20
                            End Select
                            ' Stacked entries hold only the full path, so the directory, name and
                            ' extension are split out with System.IO.Path. GetExtension keeps the
                            ' dot: C:\a\memo.txt cut at 14:05:09 backs up as memo_Cut(140509).txt.
                            dtFile_Org_Dir = Path.GetDirectoryName(dtFile_Org_Path)
                            dtFile_Org_File_Name = Path.GetFileName(dtFile_Org_Path)
                            dtFile_Org_Name = Path.GetFileNameWithoutExtension(dtFile_Org_Path)
                            If File.Exists(dtFile_Org_Path) Then
                                dtFile_Org_Kaku = Path.GetExtension(dtFile_Org_Path)
                                dtFile_BackUp_File_Name = dtFile_Org_Name & "_Cut(" & wrFile_DTM & ")" & dtFile_Org_Kaku
                                dtFile_BackUp_Name = dtFile_Org_Name & "_Cut(" & wrFile_DTM & ")"
                                dtFile_BackUp_Dir = dcProgram_BackUp_Dir_Date
                                dtFile_BackUp_Path = dtFile_BackUp_Dir & "\" & dtFile_BackUp_File_Name
                                Call Friend_File_Access_BackUp_File_Copy()
                                If dtFile_IO_Status <> "N" Then
                                    Call Friend_File_Access_Form_Msg_IO_Error()
                                    Call Friend_File_Access_Form_Msg_File_Dir()
                                    Call Friend_File_Access_Form_Msg_File_Name()
                                    Folder_File_Proc_Label.Text = "*W ファイル情報の貼り付け(オリジナルのバックアップ)" & Chr(13) & Chr(10) _
                                        & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                        & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                        & pvMsg_File_Name _
                                        & Chr(13) & Chr(10) & "障害が発生したためファイル情報の貼り付けを中断します。"
                                    dtFile_IO_Status = "E"
                                    Exit For
                                End If
                            ElseIf Directory.Exists(dtFile_Org_Path) Then
                                dtFile_Org_Kaku = ""
                                dtFile_BackUp_File_Name = dtFile_Org_Name & "_Cut(" & wrFile_DTM & ")"
                                dtFile_BackUp_Name = dtFile_Org_Name & "_Cut(" & wrFile_DTM & ")"
                                dtFile_BackUp_Dir = dcProgram_BackUp_Dir_Date
                                dtFile_BackUp_Path = dtFile_BackUp_Dir & "\" & dtFile_BackUp_File_Name
                                Call Friend_File_Access_BackUp_Directory_Copy()
                                If dtFile_IO_Status <> "N" Then
                                    Call Friend_File_Access_Form_Msg_IO_Error()
                                    Call Friend_File_Access_Form_Msg_File_Dir()
                                    Call Friend_File_Access_Form_Msg_File_Name()
                                    Folder_File_Proc_Label.Text = "*W フォルダ情報の貼り付け(オリジナルのバックアップ)" & Chr(13) & Chr(10) _
                                        & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                        & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                        & pvMsg_File_Name _
                                        & Chr(13) & Chr(10) & "障害が発生したためフォルダ情報の貼り付けを中断します。"
                                    dtFile_IO_Status = "E"
                                    Exit For
                                End If
                            End If
                        Next
                        ' After all backups succeed, the Copy stage runs on the next tick.
                        If dtFile_IO_Status = "N" Then
                            dtFile_Access_Mode = "Copy"
                            Folder_File_Proc_Label.Text = "*I ファイル情報の貼り付け(オリジナルのバックアップ)" & Chr(13) & Chr(10) _
                                & Chr(13) & Chr(10) _
                                & "バックアップ  " & drCooperation_Entry & " Entry"
                        Else
                            ' A failed backup ends the paste and passes the stack to the
                            ' initialise routine. No source has been copied or deleted at this
                            ' point.
                            dtFile_Access_Mode = "ABEND"
                            Call Friend_Module_Registry_Sub_Cooperation_Initilaize()
                        End If
                End Select
            Case "Copy"
                ' Each slot is read again here because nothing from the Start pass is kept per
                ' entry.
                For dtFolder_Proc_Entry = 1 To drCooperation_Entry
                    Select Case dtFolder_Proc_Entry
                        Case 1
                            dtFile_Org_Path = drCooperation_Data_01
                        Case 2
                            dtFile_Org_Path = drCooperation_Data_02
                        Case 3
                            dtFile_Org_Path = drCooperation_Data_03
                        Case 4
                            dtFile_Org_Path = drCooperation_Data_04
                        Case 5
                            dtFile_Org_Path = drCooperation_Data_05
                        Case 6
                            dtFile_Org_Path = drCooperation_Data_06
                        Case 7
                            dtFile_Org_Path = drCooperation_Data_07
                        Case 8
                            dtFile_Org_Path = drCooperation_Data_08
                        Case 9
                            dtFile_Org_Path = drCooperation_Data_09
                        Case 10
                            dtFile_Org_Path = drCooperation_Data_10
                        Case 11
                            dtFile_Org_Path = drCooperation_Data_11
                        Case 12
                            dtFile_Org_Path = drCooperation_Data_12
                        Case 13
                            dtFile_Org_Path = drCooperation_Data_13
                        Case 14
                            dtFile_Org_Path = drCooperation_Data_14
                        Case 15
                            dtFile_Org_Path = drCooperation_Data_15
                        Case 16
                            dtFile_Org_Path = drCooperation_Data_16
                        Case 17
                            dtFile_Org_Path = drCooperation_Data_17
                        Case 18
                            dtFile_Org_Path = drCooperation_Data_18
                        Case 19
                            dtFile_Org_Path = drCooperation_Data_19
                        Case 20
                            dtFile_Org_Path = drCooperation_Data_20
                    End Select
                    ' The directory and name are refreshed because the error messages read them.
                    dtFile_Org_Dir = Path.GetDirectoryName(dtFile_Org_Path)
                    dtFile_Org_File_Name = Path.GetFileName(dtFile_Org_Path)
                    dtFile_Org_Name = Path.GetFileNameWithoutExtension(dtFile_Org_Path)
                    If File.Exists(dtFile_Org_Path) Then
                        dtFile_Org_Kaku = Path.GetExtension(dtFile_Org_Path)
                        dtFile_Copy_Name = dtFile_Org_Name
                        dtFile_Copy_Kaku = dtFile_Org_Kaku
                        ' The target starts as the source name inside the paste directory; the
                        ' loop below adds _Copy(n) only when that name is taken.
                        dtFile_Copy_Dir = dtFile_Call_Paste_Dir
                        dtFile_Copy_Path = dtFile_Copy_Dir & "\" & dtFile_Copy_Name & dtFile_Copy_Kaku
                        If File.Exists(dtFile_Copy_Path) Then
                            ' Tries _Copy(1), _Copy(2) and so on until no file has that name.
                            ' Pasting memo.txt where memo.txt and memo_Copy(1).txt exist gives
                            ' memo_Copy(2).txt, so pasting into the source's own directory makes a
                            ' copy instead of a clash.
                            dtFile_Copy_Check = "N"
                            dtFile_Copy_NO = 1
                            Do While dtFile_Copy_Check = "N"
                                dtFile_Copy_Name_NO = "_Copy(" & dtFile_Copy_NO & ")"
                                dtFile_Copy_Path = dtFile_Copy_Dir & "\" & dtFile_Copy_Name & dtFile_Copy_Name_NO & dtFile_Copy_Kaku
                                If File.Exists(dtFile_Copy_Path) Then
                                    dtFile_Copy_NO = dtFile_Copy_NO + 1
                                Else
                                    dtFile_Copy_Check = "F"
                                End If
                            Loop
                        End If
                        ' Copies to the chosen dtFile_Copy_Path; the first failure stops the loop,
                        ' and entries already pasted stay.
                        Call Friend_File_Access_Paste_File_Copy()
                        If dtFile_IO_Status <> "N" Then
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            ' The paste-failure message shows the target folder through
                            ' dtFile_Copy_Dir rather than the source folder.
                            Call Friend_File_Access_Form_Msg_Copy_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W ファイル情報の貼り付け(ファイルの貼り付け)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_Copy_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためファイル情報の貼り付けを中断します。"
                            dtFile_IO_Status = "E"
                            Exit For
                        End If
                    ElseIf Directory.Exists(dtFile_Org_Path) Then
                        dtFile_Org_Kaku = ""
                        dtFile_Copy_Name = dtFile_Org_Name
                        dtFile_Copy_Kaku = ""
                        dtFile_Copy_Dir = dtFile_Call_Paste_Dir
                        dtFile_Copy_Path = dtFile_Copy_Dir & "\" & dtFile_Copy_Name
                        ' The same numbering for folders, with dtFile_Copy_Kaku empty so the
                        ' suffix ends the name: data, data_Copy(1), data_Copy(2).
                        If Directory.Exists(dtFile_Copy_Path) Then
                            dtFile_Copy_Check = "N"
                            dtFile_Copy_NO = 1
                            Do While dtFile_Copy_Check = "N"
                                dtFile_Copy_Name_NO = "_Copy(" & dtFile_Copy_NO & ")"
                                dtFile_Copy_Path = dtFile_Copy_Dir & "\" & dtFile_Copy_Name & dtFile_Copy_Name_NO & dtFile_Copy_Kaku
                                If Directory.Exists(dtFile_Copy_Path) Then
                                    dtFile_Copy_NO = dtFile_Copy_NO + 1
                                Else
                                    dtFile_Copy_Check = "F"
                                End If
                            Loop
                        End If
                        ' The whole tree is copied to the numbered target.
                        Call Friend_File_Access_Paste_Directory_Copy()
                        If dtFile_IO_Status <> "N" Then
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_Copy_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W ファルダ情報の貼り付け(フォルダの貼り付け)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_Copy_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためフォルダ情報の貼り付けを中断します。"
                            dtFile_IO_Status = "E"
                            Exit For
                        End If
                    End If
                Next
                If dtFile_IO_Status = "N" Then
                    Folder_File_Proc_Label.Text = "*I ファイル情報の貼り付け(オリジナルの貼り付け)" & Chr(13) & Chr(10) _
                        & Chr(13) & Chr(10) _
                        & "貼り付け  " & drCooperation_Entry & " Entry"
                    ' A copy stack is passed to the initialise routine once the paste succeeds. A
                    ' cut stack is kept because the Delete stage still needs its paths.
                    Select Case drCooperation_Mode
                        Case "C"
                            dtFile_Access_Mode = "TERM"
                            Call Friend_Module_Registry_Sub_Cooperation_Initilaize()
                        Case "R"
                            dtFile_Access_Mode = "Delete"
                    End Select
                Else
                    ' On a copy failure the stack is not initialised, and for a cut the originals
                    ' are untouched because the Delete stage never runs.
                    dtFile_Access_Mode = "ABEND"
                End If
            ' Runs only for a cut, after every copy succeeded. Each path is tested as a folder
            ' first here, then as a file.
            Case "Delete"
                For dtFolder_Proc_Entry = 1 To drCooperation_Entry
                    Select Case dtFolder_Proc_Entry
                        Case 1
                            dtFile_Org_Path = drCooperation_Data_01
                        Case 2
                            dtFile_Org_Path = drCooperation_Data_02
                        Case 3
                            dtFile_Org_Path = drCooperation_Data_03
                        Case 4
                            dtFile_Org_Path = drCooperation_Data_04
                        Case 5
                            dtFile_Org_Path = drCooperation_Data_05
                        Case 6
                            dtFile_Org_Path = drCooperation_Data_06
                        Case 7
                            dtFile_Org_Path = drCooperation_Data_07
                        Case 8
                            dtFile_Org_Path = drCooperation_Data_08
                        Case 9
                            dtFile_Org_Path = drCooperation_Data_09
                        Case 10
                            dtFile_Org_Path = drCooperation_Data_10
                        Case 11
                            dtFile_Org_Path = drCooperation_Data_11
                        Case 12
                            dtFile_Org_Path = drCooperation_Data_12
                        Case 13
                            dtFile_Org_Path = drCooperation_Data_13
                        Case 14
                            dtFile_Org_Path = drCooperation_Data_14
                        Case 15
                            dtFile_Org_Path = drCooperation_Data_15
                        Case 16
                            dtFile_Org_Path = drCooperation_Data_16
                        Case 17
                            dtFile_Org_Path = drCooperation_Data_17
                        Case 18
                            dtFile_Org_Path = drCooperation_Data_18
                        Case 19
                            dtFile_Org_Path = drCooperation_Data_19
                        Case 20
                            dtFile_Org_Path = drCooperation_Data_20
                    End Select
                    ' The directory and name are set for the failure message; the delete itself
                    ' uses only dtFile_Org_Path.
                    dtFile_Org_Dir = Path.GetDirectoryName(dtFile_Org_Path)
                    dtFile_Org_File_Name = Path.GetFileName(dtFile_Org_Path)
                    dtFile_Org_Name = Path.GetFileNameWithoutExtension(dtFile_Org_Path)
                    If Directory.Exists(dtFile_Org_Path) Then
                        Call Friend_File_Access_Org_Directory_Delete()
                        If dtFile_IO_Status <> "N" Then
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W 貼り付けフォルダ情報の削除(オリジナル削除)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためフォルダ削除を中断します。"
                            dtFile_IO_Status = "E"
                            Exit For
                        End If
                    ElseIf File.Exists(dtFile_Org_Path) Then
                        Call Friend_File_Access_Org_File_Delete()
                        If dtFile_IO_Status <> "N" Then
                            Call Friend_File_Access_Form_Msg_IO_Error()
                            Call Friend_File_Access_Form_Msg_File_Dir()
                            Call Friend_File_Access_Form_Msg_File_Name()
                            Folder_File_Proc_Label.Text = "*W 貼り付けファイル情報の削除(オリジナル削除)" & Chr(13) & Chr(10) _
                                & pvMsg_IO_Error & Chr(13) & Chr(10) _
                                & pvMsg_File_Dir & Chr(13) & Chr(10) _
                                & pvMsg_File_Name _
                                & Chr(13) & Chr(10) & "障害が発生したためファイル削除を中断します。"
                            dtFile_IO_Status = "E"
                            Exit For
                        End If
                    End If
                Next
                ' The stack is passed to the initialise routine whether or not every delete
                ' succeeded. Sources deleted before a failure stay deleted, and their copies
                ' remain in the paste directory.
                If dtFile_IO_Status = "N" Then
                    Folder_File_Proc_Label.Text = "*I ファイル情報の貼り付け(オリジナルの削除)" & Chr(13) & Chr(10) _
                        & Chr(13) & Chr(10) _
                        & "削除  " & drCooperation_Entry & " Entry"
                    dtFile_Access_Mode = "TERM"
                    Call Friend_Module_Registry_Sub_Cooperation_Initilaize()
                Else
                    dtFile_Access_Mode = "ABEND"
                    Call Friend_Module_Registry_Sub_Cooperation_Initilaize()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The copy routines report through dtFile_IO_Status and dtFile_IO_Error and do not throw to
    ''' the caller. Files are copied through FileIO.FileSystem, because Mono's My.Computer.FileSystem
    ''' copies a file with these options as a folder and fails. ThrowException turns a cancel in the
    ''' error dialog into an exception, so a cancelled copy is reported as E.
    ''' </summary>
    Private Sub Friend_File_Access_BackUp_Directory_Copy()
        ' Reset first so the caller sees only this call's result. Copies the whole tree at
        ' dtFile_Org_Path to dtFile_BackUp_Path, whose name the caller built with a _Del, _ReName
        ' or _Cut suffix.
        dtFile_IO_Status = "N"
        Try
            My.Computer.FileSystem.CopyDirectory(dtFile_Org_Path, dtFile_BackUp_Path,
                UIOption.OnlyErrorDialogs, UICancelOption.ThrowException)
        Catch ex As Exception
            dtFile_IO_Status = "E"
            ' The message is kept for Friend_File_Access_Form_Msg_IO_Error, which wraps it for the
            ' label. The tag in parentheses shows which kind of copy failed.
            dtFile_IO_Error = "(BackUp_Copy) ： " & ex.Message
        End Try
    End Sub
    Private Sub Friend_File_Access_BackUp_File_Copy()
        ' Single-file backup into dtFile_BackUp_Path. On failure, dtFile_IO_Status is E and
        ' dtFile_IO_Error holds the exception message.
        dtFile_IO_Status = "N"
        Try
            FileIO.FileSystem.CopyFile(dtFile_Org_Path, dtFile_BackUp_Path,
                    UIOption.OnlyErrorDialogs, UICancelOption.ThrowException)
        Catch ex As Exception
            dtFile_IO_Status = "E"
            dtFile_IO_Error = "((BackUp_Copy) ： " & ex.Message
        End Try
    End Sub
    Private Sub Friend_File_Access_ReName_Directory_Copy()
        ' The target is dtFile_Copy_Path, dtFile_Org_Dir plus the new name. The source is left in
        ' place for the later Delete stage.
        dtFile_IO_Status = "N"
        Try
            My.Computer.FileSystem.CopyDirectory(dtFile_Org_Path, dtFile_Copy_Path,
                UIOption.OnlyErrorDialogs, UICancelOption.ThrowException)
        Catch ex As Exception
            dtFile_IO_Status = "E"
            dtFile_IO_Error = "(ReName_Copy) ： " & ex.Message
        End Try
    End Sub
    Private Sub Friend_File_Access_ReName_File_Copy()
        ' File form of the rename copy; the target name comes unchanged from
        ' dtFile_ReName_File_Name.
        dtFile_IO_Status = "N"
        Try
            FileIO.FileSystem.CopyFile(dtFile_Org_Path, dtFile_Copy_Path,
                    UIOption.OnlyErrorDialogs, UICancelOption.ThrowException)
        Catch ex As Exception
            dtFile_IO_Status = "E"
            dtFile_IO_Error = "(ReName_Copy) ： " & ex.Message
        End Try
    End Sub
    Private Sub Friend_File_Access_Paste_Directory_Copy()
        ' The target already carries any _Copy(n) suffix chosen by the paste loop.
        dtFile_IO_Status = "N"
        Try
            My.Computer.FileSystem.CopyDirectory(dtFile_Org_Path, dtFile_Copy_Path,
                UIOption.OnlyErrorDialogs, UICancelOption.ThrowException)
        Catch ex As Exception
            dtFile_IO_Status = "E"
            dtFile_IO_Error = "(Paste_Copy) ： " & ex.Message
        End Try
    End Sub
    Private Sub Friend_File_Access_Paste_File_Copy()
        ' File paste to dtFile_Copy_Path. The name was checked free just before, so a clash can
        ' only come from a file created in between.
        dtFile_IO_Status = "N"
        Try
            FileIO.FileSystem.CopyFile(dtFile_Org_Path, dtFile_Copy_Path,
                    UIOption.OnlyErrorDialogs, UICancelOption.ThrowException)
        Catch ex As Exception
            dtFile_IO_Status = "E"
            dtFile_IO_Error = "(Paste_Copy) ： " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' ThrowException turns a cancel in the error dialog into an exception, so a cancelled delete
    ''' is reported as E. Items go to the recycle bin rather than being removed for
    ''' good.
    ''' </summary>
    Private Sub Friend_File_Access_Org_Directory_Delete()
        ' Reset, then remove the folder at dtFile_Org_Path. The error tag is the same for file and
        ' folder deletes, so the path in the message shows which item failed.
        dtFile_IO_Status = "N"
        Try
            If dtFolder_Call_Mode = "U" Then
                My.Computer.FileSystem.DeleteDirectory(dtFile_Org_Path,
                UIOption.OnlyErrorDialogs, RecycleOption.SendToRecycleBin, UICancelOption.ThrowException)
            Else
                My.Computer.FileSystem.DeleteDirectory(dtFile_Org_Path,
                UIOption.OnlyErrorDialogs, RecycleOption.SendToRecycleBin, UICancelOption.ThrowException)
            End If
        Catch ex As Exception
            dtFile_IO_Status = "E"
            dtFile_IO_Error = "(Org Delete) ： " & ex.Message
        End Try
    End Sub
    Private Sub Friend_File_Access_Org_File_Delete()
        ' Single-file delete of dtFile_Org_Path, reported through dtFile_IO_Status and
        ' dtFile_IO_Error like the folder delete.
        dtFile_IO_Status = "N"
        Try
            If dtFolder_Call_Mode = "U" Then
                My.Computer.FileSystem.DeleteFile(dtFile_Org_Path,
                UIOption.OnlyErrorDialogs, RecycleOption.SendToRecycleBin, UICancelOption.ThrowException)
            Else
                My.Computer.FileSystem.DeleteFile(dtFile_Org_Path,
                UIOption.OnlyErrorDialogs, RecycleOption.SendToRecycleBin, UICancelOption.ThrowException)
            End If
        Catch ex As Exception
            dtFile_IO_Status = "E"
            dtFile_IO_Error = "(Org Delete) ： " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Wraps dtFile_IO_Error into pvMsg_IO_Error with at most one break. If the Shift-JIS byte
    ''' count exceeds 83, the first part loses one character at a time until it fits in 83 bytes,
    ''' and the rest becomes the second line, which isn't checked again. 100 ASCII characters give
    ''' 83 + 17; 50 double-byte characters (100 bytes) give 41 (82 bytes) + 9.
    ''' </summary>
    Private Sub Friend_File_Access_Form_Msg_IO_Error()
        pvMsg_Text_ORG = dtFile_IO_Error
        pvMsg_Text_ORG_Len = Len(pvMsg_Text_ORG)
        ' Bytes are counted rather than characters, because double-byte characters are twice as
        ' wide in the label.
        pvMsg_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(pvMsg_Text_ORG)
        If pvMsg_Text_ORG_LenB > 83 Then
            Dim wrMsg_1_Len As Int16 = pvMsg_Text_ORG_Len
            Dim wrMsg_1_LenB As Int16 = pvMsg_Text_ORG_LenB
            Dim wrMsg_1 As String
            Dim wrMsg_2_Len As Int16
            Dim wrMsg_2 As String
            ' Starts from the full length and steps down, so the loop runs once per character
            ' moved to the second line.
            Do Until wrMsg_1_LenB <= 83
                wrMsg_1_Len = wrMsg_1_Len - 1
                wrMsg_1 = Microsoft.VisualBasic.Left(pvMsg_Text_ORG, wrMsg_1_Len)
                wrMsg_2_Len = pvMsg_Text_ORG_Len - wrMsg_1_Len
                wrMsg_2 = Microsoft.VisualBasic.Right(pvMsg_Text_ORG, wrMsg_2_Len)
                wrMsg_1_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(wrMsg_1)
            Loop
            ' CR LF between the two parts makes the label show them on separate lines.
            pvMsg_IO_Error = wrMsg_1 & Chr(13) & Chr(10) & wrMsg_2
        Else
            pvMsg_IO_Error = pvMsg_Text_ORG
        End If
    End Sub
    ''' <summary>
    ''' The same 83-byte wrap applied to dtFile_Org_Dir, giving pvMsg_File_Dir.
    ''' </summary>
    Private Sub Friend_File_Access_Form_Msg_File_Dir()
        pvMsg_Text_ORG = dtFile_Org_Dir
        pvMsg_Text_ORG_Len = Len(pvMsg_Text_ORG)
        pvMsg_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(pvMsg_Text_ORG)
        If pvMsg_Text_ORG_LenB > 83 Then
            Dim wrMsg_1_Len As Int16 = pvMsg_Text_ORG_Len
            Dim wrMsg_1_LenB As Int16 = pvMsg_Text_ORG_LenB
            Dim wrMsg_1 As String
            Dim wrMsg_2_Len As Int16
            Dim wrMsg_2 As String
            Do Until wrMsg_1_LenB <= 83
                wrMsg_1_Len = wrMsg_1_Len - 1
                wrMsg_1 = Microsoft.VisualBasic.Left(pvMsg_Text_ORG, wrMsg_1_Len)
                wrMsg_2_Len = pvMsg_Text_ORG_Len - wrMsg_1_Len
                wrMsg_2 = Microsoft.VisualBasic.Right(pvMsg_Text_ORG, wrMsg_2_Len)
                wrMsg_1_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(wrMsg_1)
            Loop
            pvMsg_File_Dir = wrMsg_1 & Chr(13) & Chr(10) & wrMsg_2
        Else
            pvMsg_File_Dir = pvMsg_Text_ORG
        End If
    End Sub
    ''' <summary>
    ''' The same wrap applied to dtFile_Org_File_Name, giving pvMsg_File_Name.
    ''' </summary>
    Private Sub Friend_File_Access_Form_Msg_File_Name()
        pvMsg_Text_ORG = dtFile_Org_File_Name
        pvMsg_Text_ORG_Len = Len(pvMsg_Text_ORG)
        pvMsg_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(pvMsg_Text_ORG)
        If pvMsg_Text_ORG_LenB > 83 Then
            Dim wrMsg_1_Len As Int16 = pvMsg_Text_ORG_Len
            Dim wrMsg_1_LenB As Int16 = pvMsg_Text_ORG_LenB
            Dim wrMsg_1 As String
            Dim wrMsg_2_Len As Int16
            Dim wrMsg_2 As String
            Do Until wrMsg_1_LenB <= 83
                wrMsg_1_Len = wrMsg_1_Len - 1
                wrMsg_1 = Microsoft.VisualBasic.Left(pvMsg_Text_ORG, wrMsg_1_Len)
                wrMsg_2_Len = pvMsg_Text_ORG_Len - wrMsg_1_Len
                wrMsg_2 = Microsoft.VisualBasic.Right(pvMsg_Text_ORG, wrMsg_2_Len)
                wrMsg_1_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(wrMsg_1)
            Loop
            pvMsg_File_Name = wrMsg_1 & Chr(13) & Chr(10) & wrMsg_2
        Else
            pvMsg_File_Name = pvMsg_Text_ORG
        End If
    End Sub
    ''' <summary>
    ''' The same wrap applied to dtFile_Copy_Dir, giving pvMsg_Copy_File_Dir, which the
    ''' paste-failure messages use to show the target folder.
    ''' </summary>
    Private Sub Friend_File_Access_Form_Msg_Copy_File_Dir()
        pvMsg_Text_ORG = dtFile_Copy_Dir
        pvMsg_Text_ORG_Len = Len(pvMsg_Text_ORG)
        pvMsg_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(pvMsg_Text_ORG)
        If pvMsg_Text_ORG_LenB > 83 Then
            Dim wrMsg_1_Len As Int16 = pvMsg_Text_ORG_Len
            Dim wrMsg_1_LenB As Int16 = pvMsg_Text_ORG_LenB
            Dim wrMsg_1 As String
            Dim wrMsg_2_Len As Int16
            Dim wrMsg_2 As String
            Do Until wrMsg_1_LenB <= 83
                wrMsg_1_Len = wrMsg_1_Len - 1
                wrMsg_1 = Microsoft.VisualBasic.Left(pvMsg_Text_ORG, wrMsg_1_Len)
                wrMsg_2_Len = pvMsg_Text_ORG_Len - wrMsg_1_Len
                wrMsg_2 = Microsoft.VisualBasic.Right(pvMsg_Text_ORG, wrMsg_2_Len)
                wrMsg_1_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(wrMsg_1)
            Loop
            pvMsg_Copy_File_Dir = wrMsg_1 & Chr(13) & Chr(10) & wrMsg_2
        Else
            pvMsg_Copy_File_Dir = pvMsg_Text_ORG
        End If
    End Sub
    ''' <summary>
    ''' The same wrap applied to dtFile_Copy_File_Name, giving pvMsg_Copy_File_Name. Only the
    ''' file-rename messages use it.
    ''' </summary>
    Private Sub Friend_File_Access_Form_Msg_Copy_File_Name()
        pvMsg_Text_ORG = dtFile_Copy_File_Name
        pvMsg_Text_ORG_Len = Len(pvMsg_Text_ORG)
        pvMsg_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(pvMsg_Text_ORG)
        If pvMsg_Text_ORG_LenB > 83 Then
            Dim wrMsg_1_Len As Int16 = pvMsg_Text_ORG_Len
            Dim wrMsg_1_LenB As Int16 = pvMsg_Text_ORG_LenB
            Dim wrMsg_1 As String
            Dim wrMsg_2_Len As Int16
            Dim wrMsg_2 As String
            Do Until wrMsg_1_LenB <= 83
                wrMsg_1_Len = wrMsg_1_Len - 1
                wrMsg_1 = Microsoft.VisualBasic.Left(pvMsg_Text_ORG, wrMsg_1_Len)
                wrMsg_2_Len = pvMsg_Text_ORG_Len - wrMsg_1_Len
                wrMsg_2 = Microsoft.VisualBasic.Right(pvMsg_Text_ORG, wrMsg_2_Len)
                wrMsg_1_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(wrMsg_1)
            Loop
            pvMsg_Copy_File_Name = wrMsg_1 & Chr(13) & Chr(10) & wrMsg_2
        Else
            pvMsg_Copy_File_Name = pvMsg_Text_ORG
        End If
    End Sub
    ''' <summary>
    ''' Records where the left button went down, in client coordinates, as the grab point MouseMove
    ''' drags from.
    ''' </summary>
    Private Sub Friend_File_Access_Form_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            dtProgram_Point = New Point(e.X, e.Y)
        End If
    End Sub
    ''' <summary>
    ''' While the left button is held, moves the form by the cursor's offset from the grab point,
    ''' keeping the grabbed spot under the cursor. Grabbed at (10, 5) with the cursor now at (25,
    ''' 5), the form moves 15 pixels right, after which the cursor is back at client point (10, 5)
    ''' for the next move.
    ''' </summary>
    Private Sub Friend_File_Access_Form_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            Me.Left = Me.Left + (e.X - dtProgram_Point.X)
            Me.Top = Me.Top + (e.Y - dtProgram_Point.Y)
        End If
    End Sub

End Class
