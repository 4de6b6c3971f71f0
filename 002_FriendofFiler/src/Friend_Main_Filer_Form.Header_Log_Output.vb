' Shows the header's drive menu, the help form, a BackUp-deletion error dialog and hover tooltips,
' and appends diagnostic dumps to a temp log file. A drive-menu click shows a short waiting note
' and starts a one-shot timer. The tick scans ready drives into the shared dtDrive table only
' while dtDrive_Entry is 0, builds the dtLeft_Form_Menu lines and shows Friend_Left_Menu_Form
' modally. The chosen entry becomes a path that goes to Friend_Main_Public_Sub_DragDrop_Proc_Sub
' through the dtDrop_Index_* fields. The four log routines append to the same file from shared
' page, folder, index and process state, each only when its gating counter is above zero.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Threading
Imports System.Text

Partial Public Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tells the user that deleting the BackUp folder stopped partway and shows that folder, the
    ''' host, the user and the version details in the OK dialog.
    ''' </summary>
    Private Sub Friend_Filer_Home_Dir_BackUp_Error()

        Dim Work_Msg As String

        Work_Msg = "    BackUpフォルダ ：  " & dcProgram_BackUp_Dir

        ' The path line goes through dcProgram_Dir_Msg because
        ' Friend_File_Access_Form_Msg_File_Dir reads and rewrites that field instead of taking a
        ' parameter. Copying the field back afterwards picks up the shortened form.
        dcProgram_Dir_Msg = Work_Msg

        Call Friend_File_Access_Form_Msg_File_Dir()

        Work_Msg = dcProgram_Dir_Msg

        ' The text is handed over in dsMsgDialog_Msg before the dialog is opened.
        dsMsgDialog_Msg = "【ソフト名称】ショートカットの友ファイラー   Friend of Filer" & vbCrLf &
                          "【　用　途　】インデックス型ファイラー" & vbCrLf & vbCrLf &
                          "  「Friend of Filer」をご利用頂きありがとうございます。" & vbCrLf & vbCrLf &
                          "　  BackUpフォルダの削除中にトラブルが発生し、削除を中断ました。" & vbCrLf &
                          "    ご利用ユーザでの削除をお願いします。" & vbCrLf & vbCrLf &
                          Work_Msg & vbCrLf & vbCrLf &
                          "　  コンピュータ　    : " & dcProgram_Host_Name & vbCrLf &
                          "  　ご利用ユーザ　  : " & dcProgram_User_Name & " " & vbCrLf & vbCrLf &
                          "　  Friend of Filer  Version " & dcProgram_Version & "-" & dcProgram_Revision &
                                                      " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" &
                                                              dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

        ' ShowDialog is modal, so this method returns only after the dialog closes.
        Friend_Messge_OK_Form.ShowDialog()
    End Sub
    ''' <summary>
    ''' The drive scan is slow, so the note is shown only when no drives have been scanned yet. The
    ''' menu itself is built later, on the timer tick.
    ''' </summary>
    Private Sub Friend_Filer_Menu_Button_Click(sender As Object, e As EventArgs) Handles Friend_Filer_Menu_Button.Click

        '========================================================================================================
        '    ドライブメニュー表示
        '========================================================================================================
        If dtDrive_Entry = 0 Then
            ' The note sits below the button row, 150 pixels left of the button, in a
            ' 350-pixel-wide box.
            dtShort_Mag_Top = (Me.Top + Friend_Filer_Menu_Button.Height + Friend_Filer_Menu_Panel.Height)
            dtShort_Msg_Left = (Me.Left + Friend_Filer_Menu_Button.Left - 150)
            dtShort_Msg_Width = 350

            dtShort_Mag = "*I ドライブ情報の取得モード" & vbCrLf &
                          "ドライブ情報の取得に少し時間が掛かります。"
            Call Friend_Main_Short_Msg()
        End If

        ' The scan and the menu run on the timer tick, so they happen after this click handler has
        ' returned and not inside it.
        Friend_Filer_Menu_Button_Timer.Enabled = True

    End Sub
    Private Sub Friend_Filer_Menu_Button_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Filer_Menu_Button_Timer.Tick

        Dim rcMsgResult As MsgBoxResult
        Dim dcDrive_Info As System.IO.DriveInfo
        ' The timer is disabled first, so each click yields one tick.
        Friend_Filer_Menu_Button_Timer.Enabled = False
        ' The scan runs only on first use. Later clicks reuse the cached dtDrive entries while
        ' dtDrive_Entry stays non-zero.
        If dtDrive_Entry = 0 Then
            Call Friend_Filer_Menu_Drive_Data_Make()
        End If

        '========================================================================================================
        '    ドライブメニュー名称設定
        '========================================================================================================
        If dtDrive_Entry > 12 Then
            dtDrive_List_Entry = 12
        Else
            dtDrive_List_Entry = dtDrive_Entry
        End If

        dtLeft_Form_Title = "アクセスドライブメニュー"

        dtLeft_Form_Req_Menu_Entry = dtDrive_List_Entry + 4

        dtLeft_Form_Menu(0) = "・本サブメニューのクローズ  "
        dtLeft_Form_Menu(1) = "・デスクトップ　"
        dtLeft_Form_Menu(2) = "・マイドキュメント　"
        dtLeft_Form_Menu(3) = "・バックアップフォルダ　"
        '
        Dim dtDrive_Entry_Work As Integer
        For dtDrive_Entry_Work = 1 To dtDrive_List_Entry
            ' Drive k lands at menu index k+3, after the close, desktop, documents and backup
            ' lines. For example, drive 1 is index 4.
            dtLeft_Form_Menu(dtDrive_Entry_Work + 3) = dtDrive(dtDrive_Entry_Work - 1).Name & " (" &
                                                          dtDrive(dtDrive_Entry_Work - 1).Type & "," &
                                                          dtDrive(dtDrive_Entry_Work - 1).Format & ")  "
        Next

        dtLeft_Form_Req_Top = (Me.Top + Friend_Filer_Menu_Button.Height)
        dtLeft_Form_Req_Left = (Me.Left + Friend_Hdr_Menu_Panel.Left + Friend_Filer_Menu_UP_Button.Left)

        ' Waits for the menu form to close, then reads the choice from dtLeft_Form_Select.
        Friend_Left_Menu_Form.ShowDialog()

        ' dtLeft_Form_Select is one above the menu index: 2 is index 1 (desktop), 4 is index 3
        ' (backup), and 6 is index 5, the second drive.
        Select Case dtLeft_Form_Select
            Case 2      'デスクトップ
                'デスクトップフォルダのパスを取得する
                dtWindows_File_Desktop = System.Environment.GetFolderPath(
                            System.Environment.SpecialFolder.DesktopDirectory)
                ' Each destination is handed over the same way, as a single entry with status N
                ' and mode P, and is then processed as if that path had been dropped.
                dtDrop_Index_Status = "N"c
                dtDrop_Index_Entry = 1
                dtDrop_Index_Mode = "P"c
                dtDrop_Index_Path = dtWindows_File_Desktop
                Call Me.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
            Case 3      'マイドキュメント
                'マイドキュメントフォルダのパスを取得する
                dtWindows_File_My_Documents = System.Environment.GetFolderPath(
                            System.Environment.SpecialFolder.Personal)
                dtDrop_Index_Status = "N"c
                dtDrop_Index_Entry = 1
                dtDrop_Index_Mode = "P"c
                dtDrop_Index_Path = dtWindows_File_My_Documents
                Call Me.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
            Case 4      'バックアップフォルダ
                dtDrop_Index_Status = "N"c
                dtDrop_Index_Entry = 1
                dtDrop_Index_Mode = "P"c
                dtDrop_Index_Path = dcProgram_BackUp_File_Dir
                Call Me.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
            ' Choices 0 and 1 (the close line) change nothing.
            Case 0
            Case 1
            Case 5 To 15
                '
                dtDrive_List_Entry = (dtLeft_Form_Select - 4)
                dtDrop_Index_Status = "N"c
                dtDrop_Index_Entry = 1
                dtDrop_Index_Mode = "P"c
                dtDrop_Index_Path = dtDrive(dtDrive_List_Entry - 1).Name
                Call Me.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
        End Select

        Exit Sub
    End Sub
    ''' <summary>
    ''' Appends every ready drive to dtDrive, counting with dtDrive_Entry, and does nothing if
    ''' drives were already scanned.
    ''' </summary>
    Private Sub Friend_Filer_Menu_Drive_Data_Make()

        If dtDrive_Entry = 0 Then
            Dim rcDrive_Info As System.IO.DriveInfo
            Dim rcDrive_Type As Integer
            For Each rcDrive_Info In System.IO.DriveInfo.GetDrives
                ' Drives that are not ready take no slot. DriveFormat, VolumeLabel and
                ' AvailableFreeSpace are read only after IsReady, because DriveInfo raises an
                ' error for them on a drive that is not ready.
                If rcDrive_Info.IsReady Then
                    dtDrive_Entry += 1
                    dtDrive(dtDrive_Entry - 1).Name = rcDrive_Info.Name
                    dtDrive(dtDrive_Entry - 1).Format = rcDrive_Info.DriveFormat
                    rcDrive_Type = rcDrive_Info.DriveType
                    ' Each type name is padded to nine characters so the menu lines align. Any
                    ' value not listed maps to asterisks.
                    Select Case rcDrive_Type
                        Case DriveType.Unknown : dtDrive(dtDrive_Entry - 1).Type = "Unknown  "
                        Case DriveType.NoRootDirectory : dtDrive(dtDrive_Entry - 1).Type = "NoRoot   "
                        Case DriveType.Removable : dtDrive(dtDrive_Entry - 1).Type = "Removable"
                        Case DriveType.Fixed : dtDrive(dtDrive_Entry - 1).Type = "Fixed    "
                        Case DriveType.Network : dtDrive(dtDrive_Entry - 1).Type = "Network  "
                        Case DriveType.CDRom : dtDrive(dtDrive_Entry - 1).Type = "DVD/CDRom"
                        Case DriveType.Ram : dtDrive(dtDrive_Entry - 1).Type = "Ram      "
                        Case Else : dtDrive(dtDrive_Entry - 1).Type = "*********"
                    End Select
                    dtDrive(dtDrive_Entry - 1).Volume = rcDrive_Info.VolumeLabel
                    dtDrive(dtDrive_Entry - 1).Spase = rcDrive_Info.AvailableFreeSpace
                End If
                ' At most 40 drives are stored. The check runs after every drive, ready or not.
                If dtDrive_Entry >= 40 Then Exit For
            Next
            rcDrive_Info = Nothing
        End If
        '
        Exit Sub

    End Sub
    ''' <summary>
    ''' Clicking the tray icon sets the INDEX-TERM mode and lets Friend_Main_Term_Timer act on it
    ''' after 400 ms, not within the click itself.
    ''' </summary>
    Private Sub Friend_Main_NotifyIcon_Click(sender As Object, e As EventArgs) Handles Friend_Main_NotifyIcon.Click
        '
        dtFolder_Proc_Mode = "INDEX-TERM"
        Friend_Main_Term_Timer.Interval = 400
        Friend_Main_Term_Timer.Enabled = True
    End Sub
    Private Sub Friend_Filer_Menu_Help_Button_Click(sender As Object, e As EventArgs) Handles Friend_Filer_Menu_Help_Button.Click
        '
        dtLeft_Form_Req_Top = (Me.Top + Friend_Filer_Menu_Help_Button.Height + Friend_Filer_Menu_Panel.Height)
        ' The position is only stored in dtLeft_Form_Req_*, 138 pixels left of the help button.
        ' Show is modeless, so this handler returns at once.
        dtLeft_Form_Req_Left = (Me.Left + Friend_Hdr_Menu_Panel.Left + Friend_Filer_Menu_Help_Button.Left - 138)
        Friend_Filer_Key_Help_Form.Show()


    End Sub

    ''' <summary>
    ''' Appends one line per page table entry, from 1 to dtPage_Last_Entry, each stamped with
    ''' dcProgram_Now_Time.
    ''' </summary>
    Public Sub Friend_Filer_Log_Page_Output()

        Dim strFiles_Log As String

        ' The StreamWriter opens in append mode with Encoding.Default. The file is created or
        ' opened even when the check below writes nothing.
        Using swStreamWriter As New System.IO.StreamWriter(dcProgram_Temp_File_Dir & "\" & dcProgram_Temp_File,
                                                                                   True, Encoding.Default)
        Dim strArray As Char() = ","

        If dtPage_Last_Entry > 0 Then
            ' The loop bound is copied into a local before the loop, and the shared
            ' dtPage_Proc_Log_Entry serves as the counter.
            Dim dtPage_Last_Entry_Work As Short = dtPage_Last_Entry
            dtPage_Proc_Log_Entry = 1
            Do While dtPage_Proc_Log_Entry <= dtPage_Last_Entry_Work
                strFiles_Log = dcProgram_Now_Time & "  Page Entry  " &
                        dtPage(dtPage_Proc_Log_Entry - 1).Entry & "  Status  " &
                        dtPage(dtPage_Proc_Log_Entry - 1).Status & "  Top  " &
                        dtPage(dtPage_Proc_Log_Entry - 1).Top & "  Start  " &
                        dtPage(dtPage_Proc_Log_Entry - 1).Folder_Start_Entry & "  Ended  " &
                        dtPage(dtPage_Proc_Log_Entry - 1).Folder_Ended_Entry & "  Stock  " &
                        dtPage(dtPage_Proc_Log_Entry - 1).Folder_Stock_Entry
                swStreamWriter.WriteLine(strFiles_Log)
                dtPage_Proc_Log_Entry += 1
            Loop
            '
            swStreamWriter.Close()
            swStreamWriter.Dispose()
            '
        End If
        End Using

    End Sub
    ''' <summary>
    ''' Dumps folder table state: two summary lines, then three lines for each entry from
    ''' dtFolder_Data_Start_Entry to dtFolder_Data_Ended_Entry.
    ''' </summary>
    Public Sub Friend_Filer_Log_Folder_Output()

        Dim strFiles_Log As String

        Using swStreamWriter As New System.IO.StreamWriter(dcProgram_Temp_File_Dir & "\" & dcProgram_Temp_File,
                                                                                   True, Encoding.Default)
        Dim strArray As Char() = ","

        ' The gate is dtFolder_File_Max_Entry, not the range. An empty range (Start above Ended)
        ' still writes the two summary lines.
        If dtFolder_File_Max_Entry > 0 Then

            strFiles_Log = dcProgram_Now_Time & "  Folder Start  " & dtFolder_Data_Start_Entry & "  Ended  " & dtFolder_Data_Ended_Entry &
                                                 "  Dir  " & dtFolder_Dir_Entry & "  File  " & dtFolder_File_Entry
            swStreamWriter.WriteLine(strFiles_Log)
            strFiles_Log = dcProgram_Now_Time & "  Proc Start  " & dtFolder_Start_Folder_Entry & "  Ended  " & dtFolder_Ended_Folder_Entry &
                                                  "  Stock  " & dtFolder_Stock_Folder_Entry
            swStreamWriter.WriteLine(strFiles_Log)

            ' The loop variable is the shared dtFolder_Entry, so it is left changed afterwards,
            ' e.g. a range of 5 to 8 leaves it at 9. Each entry writes its attributes (Status
            ' appears twice), then its Path, then Dir, Name and Kaku.
            For dtFolder_Entry = dtFolder_Data_Start_Entry To dtFolder_Data_Ended_Entry
                strFiles_Log = dcProgram_Now_Time & "  Folder Entry " &
                            dtFolder_Data_Dmy(dtFolder_Entry - 1).Entry & "  Status  " &
                            dtFolder_Data_Dmy(dtFolder_Entry - 1).Status & "  Top  " &
                            dtFolder_Data_Dmy(dtFolder_Entry - 1).Top & "  Height  " &
                            dtFolder_Data_Dmy(dtFolder_Entry - 1).Height & "  ID  " &
                            dtFolder_Data_Dmy(dtFolder_Entry - 1).ID & "  Sub_ID  " &
                            dtFolder_Data_Dmy(dtFolder_Entry - 1).Sub_ID & "  Status  " &
                            dtFolder_Data_Dmy(dtFolder_Entry - 1).Status & "  Check  " &
                            dtFolder_Data_Dmy(dtFolder_Entry - 1).Check & "  Size  " &
                            dtFolder_Data_Dmy(dtFolder_Entry - 1).Size & "  File_Name  " &
                            dtFolder_Data_Dmy(dtFolder_Entry - 1).File_Name
                swStreamWriter.WriteLine(strFiles_Log)
                strFiles_Log = dcProgram_Now_Time & "  Folder Entry " &
                               dtFolder_Data_Dmy(dtFolder_Entry - 1).Entry & "  Path  " &
                               dtFolder_Data_Dmy(dtFolder_Entry - 1).Path
                swStreamWriter.WriteLine(strFiles_Log)
                strFiles_Log = dcProgram_Now_Time & "  Folder Entry " &
                               dtFolder_Data_Dmy(dtFolder_Entry - 1).Entry & "  Dir  " &
                                             dtFolder_Data_Dmy(dtFolder_Entry - 1).Dir & "  Name  " &
                                             dtFolder_Data_Dmy(dtFolder_Entry - 1).Name & "  Kaku  " &
                                             dtFolder_Data_Dmy(dtFolder_Entry - 1).File_Kaku
                swStreamWriter.WriteLine(strFiles_Log)
            Next
            '
            swStreamWriter.Close()
            swStreamWriter.Dispose()
            '
        End If
        End Using

    End Sub
    ''' <summary>
    ''' Dumps the index table: one summary line, then two lines for each entry from 1 to
    ''' dtIndex_Max_Entry, the second holding the Path.
    ''' </summary>
    Public Sub Friend_Filer_Log_Index_Output()

        Dim strFiles_Log As String

        Using swStreamWriter As New System.IO.StreamWriter(dcProgram_Temp_File_Dir & "\" & dcProgram_Temp_File,
                                                                                   True, Encoding.Default)
        Dim strArray As Char() = ","

        ' This is gated on the folder count, not on dtIndex_Max_Entry. With folders present but no
        ' index entries, only the summary line is written.
        If dtFolder_File_Max_Entry > 0 Then

            strFiles_Log = dcProgram_Now_Time & "  Index Start  " & dtFolder_Index_Start_Entry &
                                              "  Ended  " & dtFolder_Index_Ended_Entry &
                                              "  Stock  " & dtFolder_Index_Entry
            swStreamWriter.WriteLine(strFiles_Log)
            Dim dtIndex_Max_Entry_Work As Short = dtIndex_Max_Entry
            ' The shared dtIndex_Entry is the loop variable and ends at the copied maximum plus
            ' one.
            For dtIndex_Entry = 1 To dtIndex_Max_Entry_Work
                strFiles_Log = dcProgram_Now_Time & "  Index Entry " &
                            dtIndex(dtIndex_Entry - 1).Entry & "  F_Entry  " &
                            dtIndex(dtIndex_Entry - 1).Folder_Entry & "  Top  " &
                            dtIndex(dtIndex_Entry - 1).Top & "  Left  " &
                            dtIndex(dtIndex_Entry - 1).Left & "  Height  " &
                            dtIndex(dtIndex_Entry - 1).Height & "  Width  " &
                            dtIndex(dtIndex_Entry - 1).Width & "  B_Width  " &
                            dtIndex(dtIndex_Entry - 1).Button_Width & "  Check  " &
                            dtIndex(dtIndex_Entry - 1).Check & "  Anchor  " &
                            dtIndex(dtIndex_Entry - 1).Anchor & "  Mode  " &
                            dtIndex(dtIndex_Entry - 1).Mode & "  I_Type  " &
                            dtIndex(dtIndex_Entry - 1).Index_Type & "  Status  " &
                            dtIndex(dtIndex_Entry - 1).Status & "  ID  " &
                            dtIndex(dtIndex_Entry - 1).ID & "  Line_Mode  " &
                            dtIndex(dtIndex_Entry - 1).Line_Mode & "  ID  " &
                            dtIndex(dtIndex_Entry - 1).ID & "  Text_Count  " &
                            dtIndex(dtIndex_Entry - 1).Text_Count & "  Line_Count  " &
                            dtIndex(dtIndex_Entry - 1).Line_Count & "  Size  " &
                            dtIndex(dtIndex_Entry - 1).Size
                swStreamWriter.WriteLine(strFiles_Log)
                strFiles_Log = dcProgram_Now_Time & "  Index Entry " &
                               dtIndex(dtIndex_Entry - 1).Entry & "  Path  " &
                               dtIndex(dtIndex_Entry - 1).Path
                swStreamWriter.WriteLine(strFiles_Log)
            Next
            '
            swStreamWriter.Close()
            swStreamWriter.Dispose()
            '
        End If
        End Using

    End Sub
    ''' <summary>
    ''' Logs the process name, id, working set and virtual memory in megabytes, plus
    ''' dtFolder_Call_Path, prefixed with the time and dcProgram_Now_Mode.
    ''' </summary>
    Public Sub Friend_Filer_Log_Memory_Output()

        Using swStreamWriter As New System.IO.StreamWriter(dcProgram_Temp_File_Dir & "\" & dcProgram_Temp_File,
                                                                                   True, Encoding.Default)
        Dim strArray As Char() = ","
        Dim strFiles_Log As String
        '
        Dim p As Process = System.Diagnostics.Process.GetCurrentProcess()
        ' Process caches its figures when fetched. Refresh makes WorkingSet64 and
        ' VirtualMemorySize64 current.
        p.Refresh() ' 必要
        If dtPage_Last_Entry > 0 Then
            ' Bytes divided twice by 1024 give megabytes formatted with "#.#0": 52428800 bytes
            ' prints as 50.00, and half a megabyte prints as .50.
            strFiles_Log = dcProgram_Now_Time & dcProgram_Now_Mode & " " & "＊プロセス ： " & p.ProcessName & "( " & p.Id & " )" &
                                                   "   物理メモリ使用量 ： " & Format(p.WorkingSet64 / 1024 / 1024, "#.#0") & " mb" &
                                                   "   仮想メモリ使用量 ： " & Format(p.VirtualMemorySize64 / 1024 / 1024, "#.#0") & " mb"
            swStreamWriter.WriteLine(strFiles_Log)
            strFiles_Log = dcProgram_Now_Time & dcProgram_Now_Mode & " " & "＊Path ： " & dtFolder_Call_Path
            swStreamWriter.WriteLine(strFiles_Log)
            '
            swStreamWriter.Close()
            swStreamWriter.Dispose()
            '
        End If
        End Using
        '
    End Sub
    ''' <summary>
    ''' Shortens dcProgram_Dir_Msg in place to at most 95 Shift-JIS bytes. The first 30 characters
    ''' are kept, " … " is added, and the text ends with as much of the tail as fits. Shorter text
    ''' is left as is.
    ''' </summary>
    Private Sub Friend_File_Access_Form_Msg_File_Dir()

        Dim swMessage_Dir_Work As String
        Dim swMessage_Dir_Len As Short
        Dim swMessage_Dir_Byte As Short

        swMessage_Dir_Work = dcProgram_Dir_Msg
        swMessage_Dir_Len = Len(swMessage_Dir_Work)
        ' Bytes are counted rather than characters because a full-width character takes two
        ' Shift-JIS bytes. For example, 48 Japanese characters count as 96 and are trimmed.
        swMessage_Dir_Byte = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(swMessage_Dir_Work)

        If swMessage_Dir_Byte > 95 Then
            Dim swMessage_Dir_Left As String
            Dim swMessage_Dir_Left_Byte As Short
            ' The head and the marker are measured once. " … " is 4 bytes, since the ellipsis is a
            ' double-byte Shift-JIS character.
            swMessage_Dir_Left = Microsoft.VisualBasic.Left(swMessage_Dir_Work, 30) & " … "
            swMessage_Dir_Left_Byte = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(swMessage_Dir_Left)
            '
            swMessage_Dir_Len = swMessage_Dir_Len - 30
            '
            Dim swMessage_Dir_Right As String
            Dim swMessage_Dir_Right_Byte As Short
            ' The tail shrinks by one character per pass until head plus tail fit. For a
            ' 120-character ASCII string, the head is 34 bytes and the tail starts at 90
            ' characters. It stops at 61 characters, giving 95 bytes.
            Do
                swMessage_Dir_Right = Microsoft.VisualBasic.Right(swMessage_Dir_Work, swMessage_Dir_Len)
                swMessage_Dir_Right_Byte = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(swMessage_Dir_Right)
                swMessage_Dir_Len = swMessage_Dir_Len - 1
            Loop While (swMessage_Dir_Right_Byte + swMessage_Dir_Left_Byte) > 95
            ' The counter is decremented after each measurement, so the tail stored here is the
            ' one that last passed the test.
            dcProgram_Dir_Msg = swMessage_Dir_Left & swMessage_Dir_Right
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Each hover handler stops and restarts Friend_Main_Tool_Timer, which resets its countdown,
    ''' and records which control and which cursor point the tooltip is for.
    ''' </summary>
    Private Sub Friend_Filer_Image_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Filer_Image_Button.MouseHover
        '
        Friend_Main_Tool_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Filer_Image_Button"
        dtTool_Mouse_Point = New System.Drawing.Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub
    Private Sub Friend_Filer_Data_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Filer_Data_Button.MouseHover
        '
        Friend_Main_Tool_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Filer_Data_Button"
        dtTool_Mouse_Point = New System.Drawing.Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub
    Private Sub Friend_Filer_Menu_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Filer_Menu_Button.MouseHover
        '
        Friend_Main_Tool_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Filer_Menu_Button"
        dtTool_Mouse_Point = New System.Drawing.Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub
    Private Sub Friend_Filer_Menu_Help_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Filer_Menu_Help_Button.MouseHover
        '
        Friend_Main_Tool_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Filer_Menu_Help_Button"
        dtTool_Mouse_Point = New System.Drawing.Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub
    Private Sub Friend_Filer_Menu_Term_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Filer_Menu_Term_Button.MouseHover
        '
        Friend_Main_Tool_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Filer_Menu_Term_Button"
        dtTool_Mouse_Point = New System.Drawing.Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub
    Private Sub Friend_Filer_Title_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Filer_Title_Button.MouseHover
        '
        Friend_Main_Tool_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Filer_Title_Button"
        dtTool_Mouse_Point = New System.Drawing.Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub

End Class
