' Runs the launcher's startup, main session and shutdown from a tiny hidden form, and shares all
' state through Friend_Module_Table fields. Load exits if another copy is running, reads registry
' options, chooses a setup path, builds the folder paths, normalizes options and tables, then arms
' Friend_Main_Start_Timer. That timer moves dfMenu_Form_Mode through SETUP, SETUP END, START and
' START END. It then starts Friend_Main_Proc_Timer, whose tick loops over the menu and maintenance
' dialogs until termination, then saves and exits. While the menu is open, a FileSystemWatcher
' queues file additions and deletions in the Watcher folder, and a second timer drains that queue.
Imports System.IO

Public Class Friend_Main_Form
    ''' <summary>
    ''' Nothing means no watch is active. Friend_Watcher_Timer_Start and the watchdog tick create
    ''' the watcher, and Friend_Watcher_Timer_Ended disposes it and sets it back to Nothing, so the
    ''' next menu pass builds a fresh one.
    ''' </summary>
    Dim Friend_Main_Watcher As FileSystemWatcher = Nothing

    ''' <summary>
    ''' Runs the whole startup sequence, and the order of steps matters. Registry options are read
    ''' before the setup decision. The home folder is fixed before any folder path is built.
    ''' Friend_Main_Sub_Registry_Registry_SetUp runs after the marker-file checks, so its clamped
    ''' history size replaces the value the history marker set.
    ''' </summary>
    Private Sub Friend_Main_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dwk_Process_Start_Time As DateTime = DateTime.Now
        Dim dws As String
        Dim Process_Name_Obj As Process
        Dim dwk_Rectangle As Rectangle
        Dim dwk_File_Path As String

        Process_Name_Obj = Process.GetCurrentProcess

        ' Counts running processes that share this executable's process name. The current process
        ' is one of them, so any count above one means another copy is already running, and this
        ' one quits before touching the registry or any files.
        If Process.GetProcessesByName(Process_Name_Obj.ProcessName).Length > 1 Then
            Friend_Module_Table.dsEnded_Form_Mode_Save = "SAVE"
            Application.Exit()
            Console.WriteLine("Exit")
            ' Application.Exit only asks the message loops to end, so Return is what keeps the
            ' rest of Load from running. Setting SAVE first makes Friend_Main_Form_FormClosing
            ' skip its parameter and history save.
            Return
        End If

        Friend_Module_Table.dtIndex_Form_Proc_Mode = "Menu"

        Me.ForeColor = Friend_Module_Table.dtOption_Color_Form_Font
        Me.BackColor = Friend_Module_Table.dtOption_Color_Form_Color
        dwk_Rectangle = Screen.PrimaryScreen.WorkingArea

        Friend_Module_Table.dcWindows_Maximized_Height = dwk_Rectangle.Height
        Friend_Module_Table.dcWindows_Max_Height = Friend_Module_Table.dcWindows_Maximized_Height

        Friend_Module_Table.dcWindows_Maximized_Width = dwk_Rectangle.Width
        Friend_Module_Table.dcWindows_Max_Width = Friend_Module_Table.dcWindows_Maximized_Width

        ' Keeps the host form at 10 by 10 pixels with its left edge at -10, which places it off
        ' the left screen edge while startup runs. It is moved back and made topmost only in the
        ' START END step of the start timer.
        Me.Top = 0
        Me.TopMost = False
        Me.Height = 10
        Me.Width = 10
        Me.Left = 0 - 10

        ' This value is provisional. It is replaced below by the directory of the executable path
        ' taken from the command line.
        Friend_Module_Table.dcProgram_Home_Dir = Directory.GetCurrentDirectory()
        Friend_Module_Table.dcProgram_Time_ssss = Microsoft.VisualBasic.DateAndTime.Timer

        ' dws holds the start date as eight digits, year then month then day. It is stored in
        ' dtOption_Proc_Date only after the registry setup and saves below.
        dws = dwk_Process_Start_Time.ToString("yyyyMMdd")
        Friend_Module_Table.dcLog_File_Name = Friend_Module_Table.dcLog_File_Name & ".log"

        ' Four pixels less than the working-area height taken above. For example, a working area
        ' 1040 pixels high gives a menu height of 1036.
        Friend_Module_Table.dfMenu_Form_Height = Friend_Module_Table.dcWindows_Max_Height - 4
        Friend_Module_Table.Folder_Friend_Module_Table_Sub_First_Initilaize()

        ' Both registry readers must run before the key status and registration mode are examined
        ' below, because the setup choice depends on the values they load.
        Friend_Module_Registry.Friend_Module_Registry_Initilaize()
        ' 全オプションは上（004 と共用）で読み、フォルダKeyと LICENSE 状態は下（002 と共用）で設定する
        Friend_Module_Registry_Process.Friend_Module_Registry_Initilaize()

        Friend_Module_Table.dcProgram_Msg_Title = "Friend of Shortcut Process Version " & Friend_Module_Table.dcProgram_Version & " - " & Friend_Module_Table.dcProgram_Revision & " ( " & Friend_Module_Table.dcProgram_key_Version & " - " & Friend_Module_Table.dcProgram_key_Number & " ) "

        ' A key status of SETUP END goes straight to the normal start. Otherwise
        ' dcProgram_Reg_Mode decides. LICENSE leads to the SETUP step, which the start timer turns
        ' into a trial notice. VERSION and any other value show a notice now, then either quit or
        ' run Friend_SetUp_Form.
        Select Case Friend_Module_Table.dcProgram_key_Status
            Case "SETUP END"
                Friend_Module_Table.dfMenu_Form_Mode = "SETUP END"
            Case Else
                Select Case Friend_Module_Table.dcProgram_Reg_Mode
                    Case "LICENSE"
                        Friend_Module_Table.dfMenu_Form_Mode = "SETUP"
                    Case "VERSION"
                        Friend_Module_Table.dsMsgDialog_Msg = "【ソフト名称】ショートカットの友     " & "Friend of Shortcut" & vbCrLf &
                                           "【　用　途　】インデックス型ランチャー" & vbCrLf &
                                           vbCrLf &
                                           "  「Friend of Shortcut」をご利用頂きありがとうございます。" & vbCrLf &
                                           vbCrLf &
                                           "　   　バージョン or リビジョンが不一致です。" & vbCrLf &
                                           vbCrLf &
                                           "    新たに配布されましたフォルダ内「setup」の実行をお願いします。!!    " & vbCrLf &
                                           vbCrLf &
                                           "　  コンピュータ　    : " & Friend_Module_Table.dcProgram_Host_Name & vbCrLf &
                                           "  　ご利用ユーザ　   : " & Friend_Module_Table.dcProgram_User_Name & " " & vbCrLf &
                                           vbCrLf &
                                           "　  Friend of Shortcut  Version " & Friend_Module_Table.dcProgram_Version & "-" & Friend_Module_Table.dcProgram_Revision & " (" & Friend_Module_Table.dcProgram_key_Version & "." & Friend_Module_Table.dcProgram_key_Number & "_" & Friend_Module_Table.dtOption_Select_00 & Friend_Module_Table.dtOption_Select_01 & Friend_Module_Table.dtOption_Select_02 & Friend_Module_Table.dtOption_Select_03 & ") "
                        Friend_Messge_OK_Form.ShowDialog()
                        Friend_Messge_OK_Form.Dispose()
                        ' When dtOption_Select_60 is zero, the program ends after the notice. Any
                        ' other value runs the setup dialog modally, and startup then continues
                        ' with the steps below.
                        If Friend_Module_Table.dtOption_Select_60 = 0 Then
                            Friend_Module_Table.dsEnded_Form_Mode_Save = "SAVE"
                            Application.Exit()
                            Console.WriteLine("Exit")
                            Return
                        Else
                            Friend_Module_Table.dsEnded_Form_Mode_Save = "SAVE"
                            Friend_SetUp_Form.ShowDialog()
                            Friend_SetUp_Form.Dispose()
                        End If

                        ' After setup, the key status becomes SETUP END, and the current version,
                        ' revision, key version and key number are copied into the dcProgram_Reg_
                        ' fields before the registry save calls further down in Load.
                        Friend_Module_Table.dcProgram_key_Status = "SETUP END"
                        Friend_Module_Table.dcProgram_Reg_Version = Friend_Module_Table.dcProgram_Version
                        Friend_Module_Table.dcProgram_Reg_Revision = Friend_Module_Table.dcProgram_Revision
                        Friend_Module_Table.dcProgram_Reg_Key_Version = Friend_Module_Table.dcProgram_key_Version
                        Friend_Module_Table.dcProgram_Reg_Key_Number = Friend_Module_Table.dcProgram_key_Number

                    ' Any other registration mode follows the same flow as VERSION. The only
                    ' difference is the notice, which says initial setup has not been carried out.
                    Case Else
                        Friend_Module_Table.dsMsgDialog_Msg = "【ソフト名称】ショートカットの友     " & "Friend of Shortcut" & vbCrLf &
                                           "【　用　途　】インデックス型ランチャー" & vbCrLf &
                                           vbCrLf &
                                           "  「Friend of Shortcut」をご利用頂きありがとうございます。" & vbCrLf &
                                           vbCrLf &
                                           "　   　初期設定が未実施です。" & vbCrLf &
                                           vbCrLf &
                                           "    解凍されましたフォルダ内「setup」の実行をお願いします。!!    " & vbCrLf &
                                           vbCrLf &
                                           "　  コンピュータ　    : " & Friend_Module_Table.dcProgram_Host_Name & vbCrLf &
                                           "  　ご利用ユーザ　   : " & Friend_Module_Table.dcProgram_User_Name & " " & vbCrLf &
                                           vbCrLf &
                                           "　  Friend of Shortcut  Version " & Friend_Module_Table.dcProgram_Version & "-" & Friend_Module_Table.dcProgram_Revision & " (" & Friend_Module_Table.dcProgram_key_Version & "." & Friend_Module_Table.dcProgram_key_Number & "_" & Friend_Module_Table.dtOption_Select_00 & Friend_Module_Table.dtOption_Select_01 & Friend_Module_Table.dtOption_Select_02 & Friend_Module_Table.dtOption_Select_03 & ") "

                        Friend_Messge_OK_Form.ShowDialog()
                        Friend_Messge_OK_Form.Dispose()
                        ' As in the VERSION branch, a zero quits right after the notice.
                        If Friend_Module_Table.dtOption_Select_60 = 0 Then
                            Friend_Module_Table.dsEnded_Form_Mode_Save = "SAVE"
                            Application.Exit()
                            Console.WriteLine("Exit")
                            Return
                        Else
                            Friend_Module_Table.dsEnded_Form_Mode_Save = "SAVE"
                            Friend_SetUp_Form.ShowDialog()
                            Friend_SetUp_Form.Dispose()
                        End If

                        Friend_Module_Table.dcProgram_key_Status = "SETUP END"
                        Friend_Module_Table.dcProgram_Reg_Version = Friend_Module_Table.dcProgram_Version
                        Friend_Module_Table.dcProgram_Reg_Revision = Friend_Module_Table.dcProgram_Revision
                        Friend_Module_Table.dcProgram_Reg_Key_Version = Friend_Module_Table.dcProgram_key_Version
                        Friend_Module_Table.dcProgram_Reg_Key_Number = Friend_Module_Table.dcProgram_key_Number

                End Select

        End Select
        ' Environment.GetCommandLineArgs returns the executable path as its first element. Only
        ' that first element is kept, in dcCommand_Cmmand_001. Later arguments raise the
        ' dcCommand_Entry counter but are otherwise ignored.
        Dim Arg() As String = Environment.GetCommandLineArgs
        Friend_Module_Table.dcProgram_Folder_Mode = "Non Error"
        For Each Friend_Module_Table.dcCommand_Cmmand In Arg
            Friend_Module_Table.dcCommand_Entry += 1
            Select Case Friend_Module_Table.dcCommand_Entry
                Case 1

                    Friend_Module_Table.dcCommand_Cmmand_001 = Friend_Module_Table.dcCommand_Cmmand

                Case Else

            End Select
        Next

        ' The home folder becomes the directory of the executable path, which replaces the current
        ' directory stored earlier. dtOption_Home_Dir always ends equal to it: Nothing and a
        ' different path are both overwritten, and an equal path is left alone.
        Friend_Module_Table.dcProgram_Home_Dir = Path.GetDirectoryName(Friend_Module_Table.dcCommand_Cmmand_001)
        Select Case Friend_Module_Table.dtOption_Home_Dir
            Case Nothing
                Friend_Module_Table.dtOption_Home_Dir = Friend_Module_Table.dcProgram_Home_Dir
            Case Friend_Module_Table.dcProgram_Home_Dir
            Case Else

                Friend_Module_Table.dtOption_Home_Dir = Friend_Module_Table.dcProgram_Home_Dir

        End Select

        ' GetDirectoryName leaves no trailing separator on a non-root folder, so each relative
        ' name from the table has to supply the separator. The same concatenation pattern builds
        ' the Watcher, History, Image and Temp paths below.
        Friend_Module_Table.dcProgram_Proc_File_Dir = Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_Proc_Dir

        ' Only the presence of each marker file in the Proc folder matters, not its content. Debug
        ' and memory modes become 1 or 0. The extended index, selection and page-up-down flags are
        ' only set to 1 in this block and are not cleared here.
        dwk_File_Path = Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Debag_Mode_File

        If My.Computer.FileSystem.FileExists(dwk_File_Path) Then

            Friend_Module_Table.dcProgram_Debag_Mode = 1

        Else

            Friend_Module_Table.dcProgram_Debag_Mode = 0

        End If

        dwk_File_Path = Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Memory_Mode_File

        If My.Computer.FileSystem.FileExists(dwk_File_Path) Then

            Friend_Module_Table.dcProgram_Memory_Mode = 1

        Else

            Friend_Module_Table.dcProgram_Memory_Mode = 0

        End If

        ' The history marker picks 300 or 150 entries. Friend_Main_Sub_Registry_Registry_SetUp,
        ' called further down, then overwrites dtHistory_Proc_Max_Entry with dtOption_Select_35
        ' clamped to the range 30 through 150.
        dwk_File_Path = Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Extended_Mode_History
        If My.Computer.FileSystem.FileExists(dwk_File_Path) Then

            Friend_Module_Table.stExtended_Mode_History_Entry_300 = 1
            Friend_Module_Table.dtHistory_Proc_Max_Entry = 300

        Else

            Friend_Module_Table.dtHistory_Proc_Max_Entry = 150

        End If

        dwk_File_Path = Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Extended_Mode_Index_600
        If My.Computer.FileSystem.FileExists(dwk_File_Path) Then

            Friend_Module_Table.stExtended_Mode_Index_Entry_600 = 1

        End If

        dwk_File_Path = Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Extended_Mode_Index_Select
        If My.Computer.FileSystem.FileExists(dwk_File_Path) Then

            Friend_Module_Table.stExtended_Mode_Index_Select = 1

        End If

        dwk_File_Path = Friend_Module_Table.dcProgram_Proc_File_Dir & Friend_Module_Table.dcProgram_Extended_Mode_Page_Up_Down
        If My.Computer.FileSystem.FileExists(dwk_File_Path) Then

            Friend_Module_Table.stExtended_Mode_Page_Up_Down = 1

        End If

        ' The Watcher, History and Image folders are created when missing. The watcher needs an
        ' existing folder as its Path, or assigning it fails. The Temp folder is only built as a
        ' path here and handed to Friend_Module_Etc_Sub_Temp_Dir_Check below.
        Friend_Module_Table.dcProgram_Watcher_File_Dir = Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_Watcher_Dir

        If Not (Directory.Exists(Friend_Module_Table.dcProgram_Watcher_File_Dir)) Then
            My.Computer.FileSystem.CreateDirectory(Friend_Module_Table.dcProgram_Watcher_File_Dir)

        End If

        Friend_Module_Table.dcProgram_History_File_Dir = Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_History_Dir

        If Not (Directory.Exists(Friend_Module_Table.dcProgram_History_File_Dir)) Then
            My.Computer.FileSystem.CreateDirectory(Friend_Module_Table.dcProgram_History_File_Dir)

        End If

        Friend_Module_Table.dcProgram_Image_File_Dir = Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_Image_Dir
        Friend_Module_Table.dcProgram_Temp_File_Dir = Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_Temp_Dir

        If Not (Directory.Exists(Friend_Module_Table.dcProgram_Image_File_Dir)) Then
            My.Computer.FileSystem.CreateDirectory(Friend_Module_Table.dcProgram_Image_File_Dir)

        End If

        ' Log output goes to the Temp folder, so dcLog_File_Dir can only be set once the Temp path
        ' has been built just above.
        Friend_Module_Table.dcLog_File_Dir = Friend_Module_Table.dcProgram_Temp_File_Dir

        Friend_Module_ETC_Process.Friend_Module_Etc_Sub_Temp_Dir_Check()

        ' Options are clamped to their allowed ranges before the folder input and the two registry
        ' saves that follow.
        Friend_Main_Sub_Registry_Registry_SetUp()

        Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Input()
        Friend_Module_Registry.Friend_Module_Registry_Sub_Version_Save()
        Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Save()

        Friend_Main_Icon_List_Make()

        Friend_Module_Table.dtOption_Proc_Date = dws

        ' The three option values Select_00, _16 and _59 set the master index size. The
        ' combination 0,0,0 gives 150 and sets dtOption_Select_110. The combination 1,0,1 gives
        ' 600 when the 600-entry marker flag is set, and 150 otherwise. The combination 1,1,1
        ' turns on all three extended flags and gives 600. Any other combination leaves
        ' dtIndex_Mast_Max_Entry unchanged.
        If Friend_Module_Table.dtOption_Select_00 = 0 And Friend_Module_Table.dtOption_Select_16 = 0 And Friend_Module_Table.dtOption_Select_59 = 0 Then

            Friend_Module_Table.dtIndex_Mast_Max_Entry = 150

            Friend_Module_Table.dtOption_Select_110 = 1

        ElseIf Friend_Module_Table.dtOption_Select_00 = 1 And Friend_Module_Table.dtOption_Select_16 = 0 And Friend_Module_Table.dtOption_Select_59 = 1 Then

            Select Case Friend_Module_Table.stExtended_Mode_Index_Entry_600
                Case 0
                    Friend_Module_Table.dtIndex_Mast_Max_Entry = 150
                Case Else
                    ' Normalizes any nonzero flag value to 1 while choosing 600 entries.
                    Friend_Module_Table.stExtended_Mode_Index_Entry_600 = 1
                    Friend_Module_Table.dtIndex_Mast_Max_Entry = 600
            End Select

        ElseIf Friend_Module_Table.dtOption_Select_00 = 1 And Friend_Module_Table.dtOption_Select_16 = 1 And Friend_Module_Table.dtOption_Select_59 = 1 Then

            Friend_Module_Table.stExtended_Mode_Index_Select = 1
            Friend_Module_Table.stExtended_Mode_Index_Entry_600 = 1
            Friend_Module_Table.stExtended_Mode_Page_Up_Down = 1
            Friend_Module_Table.dtIndex_Mast_Max_Entry = 600

        End If

        ' Builds the unused-slot template in dtIndex_Not_Use from the options loaded and clamped
        ' above, before the index tables and the Windows file list are built.
        Friend_Main_Sub_Not_Use_Index_Initilaize()

        Friend_Module_Index_Access.Friend_Module_Index_Initilaize()

        Friend_Module_Windows_Index.Friend_Module_Windows_File_List_Make()

        ' Both message forms are opened here, and each termination path closes and disposes them.
        ' Friend_Main_Short_Msg relies on the short message form for its watcher and queue
        ' notices.
        Friend_Short_Msg_Form.Show()

        Friend_Tool_Message_Form.Show()

        If Friend_Module_Table.dcProgram_Memory_Mode = 1 Then
            Friend_Module_Table.dcLog_Data = "Main Initilaize Ended    "
            Friend_Module_log.Friend_Module_Log_Sub_Memory_Data()
        End If

        ' The first step of the start state machine runs 200 ms from now, so Load returns and the
        ' form's message loop is already running when Friend_Menu_Start_Timer_Tick begins.
        Friend_Main_Start_Timer.Interval = 200
        Friend_Main_Start_Timer.Enabled = True

        Friend_Module_Table.dfMenu_Form_Quit_Mode = ""
        Friend_Module_Table.dfMenu_Form_Term_Timer_Mode = ""

    End Sub
    ''' <summary>
    ''' A thin wrapper used by the watcher and queue code. Callers set the dtShort_Msg text, width,
    ''' top and left fields before calling it.
    ''' </summary>
    Private Sub Friend_Main_Short_Msg()

        Friend_Short_Msg_Form.Friend_Short_Msg_Control()

    End Sub
    ''' <summary>
    ''' Fills the letter icon table and the folder icon table from their image lists by position:
    ''' entry n of each loop takes image n - 1. Folder icons are named Folde_ plus the entry number
    ''' padded to three digits. For example, 7 gives Folde_007 and 42 gives Folde_042. Right keeps
    ''' the last three characters, so 1234 would give Folde_234. The module icon reads run only
    ''' after both tables are filled.
    ''' </summary>
    Private Sub Friend_Main_Icon_List_Make()
        Dim Wk_Index_String As String
        Dim dws As Short

        dws = Friend_Module_Table.dtIcon_ABC_Last_Entry
        For Friend_Module_Table.dtIcon_ABC_Entry = 1 To dws

            Friend_Module_Table.dtIcon_ABC(Friend_Module_Table.dtIcon_ABC_Entry - 1).Name = Friend_Module_Table.dtIcon_ABC_Name_Char(Friend_Module_Table.dtIcon_ABC_Entry - 1)
            Friend_Module_Table.dtIcon_ABC(Friend_Module_Table.dtIcon_ABC_Entry - 1).Image = Friend_ABC_ImageList.Images(Friend_Module_Table.dtIcon_ABC_Entry - 1)

        Next

        dws = Friend_Module_Table.dtIcon_Folder_Last_Entry
        For Friend_Module_Table.dtIcon_Folder_Entry = 1 To dws

            Wk_Index_String = Microsoft.VisualBasic.Right("000" & Friend_Module_Table.dtIcon_Folder_Entry, 3)
            Friend_Module_Table.dtIcon_Folder(Friend_Module_Table.dtIcon_Folder_Entry - 1).Name = "Folde_" & Wk_Index_String
            Friend_Module_Table.dtIcon_Folder(Friend_Module_Table.dtIcon_Folder_Entry - 1).Image = Friend_Folder_ImageList.Images(Friend_Module_Table.dtIcon_Folder_Entry - 1)

        Next

        ' Slot 26 of the letter table is set last, with image 26 and the name 0. When
        ' dtIcon_ABC_Last_Entry exceeds 26, this replaces whatever the first loop put in that
        ' slot.
        Friend_Module_Table.dtIcon_ABC(26).Image = Friend_ABC_ImageList.Images(26)
        Friend_Module_Table.dtIcon_ABC(26).Name = "0"

        Friend_Module_Icon.Friend_Module_Image_Icon_Read()
        Friend_Module_Icon.Friend_Module_Icon_Param_Read()

    End Sub
    ''' <summary>
    ''' Recomputes the master index heights, then resets each option to its default when the option
    ''' falls outside its allowed range. Load calls this method, and so does the SETUP END step
    ''' after the license options change, so all later code sees values inside these ranges.
    ''' </summary>
    Private Sub Friend_Main_Sub_Registry_Registry_SetUp()

        Friend_Module_Param.Friend_Module_Master_Index_Height_Size_Make()

        ' For example, a value of 250 or 800 becomes 300, while 500 stays as it is. A default is
        ' not always the lower bound: options 20 and 41 fall back to 5, option 42 to 5, and option
        ' 43 to 10.
        If Friend_Module_Table.dtOption_Select_08 < 300 Or Friend_Module_Table.dtOption_Select_08 > 706 Then
            Friend_Module_Table.dtOption_Select_08 = 300
        End If

        If Friend_Module_Table.dtOption_Select_20 < 2 Or Friend_Module_Table.dtOption_Select_20 > 30 Then
            Friend_Module_Table.dtOption_Select_20 = 5
        End If

        If Friend_Module_Table.dtOption_Select_35 < 30 Or Friend_Module_Table.dtOption_Select_35 > 150 Then
            Friend_Module_Table.dtOption_Select_35 = 30
        End If
        ' After this call the history capacity always lies between 30 and 150, because it copies
        ' the option that was just clamped.
        Friend_Module_Table.dtHistory_Proc_Max_Entry = Friend_Module_Table.dtOption_Select_35

        If Friend_Module_Table.dtOption_Select_39 < 10 Or Friend_Module_Table.dtOption_Select_39 > 60 Then
            Friend_Module_Table.dtOption_Select_39 = 10
        End If

        If Friend_Module_Table.dtOption_Select_40 < 10 Or Friend_Module_Table.dtOption_Select_40 > 60 Then
            Friend_Module_Table.dtOption_Select_40 = 10
        End If

        If Friend_Module_Table.dtOption_Select_41 < 2 Or Friend_Module_Table.dtOption_Select_41 > 30 Then
            Friend_Module_Table.dtOption_Select_41 = 5
        End If

        If Friend_Module_Table.dtOption_Select_42 < 3 Or Friend_Module_Table.dtOption_Select_42 > 30 Then
            Friend_Module_Table.dtOption_Select_42 = 5
        End If

        If Friend_Module_Table.dtOption_Select_43 < 5 Or Friend_Module_Table.dtOption_Select_43 > 30 Then
            Friend_Module_Table.dtOption_Select_43 = 10
        End If

    End Sub
    ''' <summary>
    ''' The type option, 0 to 3, selects S, M, L or X. The row option dtOption_Select_25, 0 to 2,
    ''' selects the row. The height is read from option 81 + type + 4 * row. For example, type 2 (L)
    ''' with row 1 reads dtOption_Select_87. An out-of-range type or row resets the option itself to
    ''' 0, not only the template.
    ''' </summary>
    Private Sub Friend_Main_Sub_Not_Use_Index_Initilaize()
        Select Case Friend_Module_Table.dtOption_Nou_Use_Index_Type
            Case 0


                Friend_Module_Table.dtIndex_Not_Use.Index_Type = "S"

                Select Case Friend_Module_Table.dtOption_Select_25
                    Case 0
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_81
                    Case 1

                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_85

                    Case 2
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_89
                    Case Else
                        Friend_Module_Table.dtOption_Select_25 = 0
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_81
                End Select

            Case 1

                Friend_Module_Table.dtIndex_Not_Use.Index_Type = "M"
                Select Case Friend_Module_Table.dtOption_Select_25
                    Case 0
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_82
                    Case 1
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_86
                    Case 2
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_90
                    Case Else
                        Friend_Module_Table.dtOption_Select_25 = 0
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_82
                End Select

            Case 2


                Friend_Module_Table.dtIndex_Not_Use.Index_Type = "L"
                Select Case Friend_Module_Table.dtOption_Select_25
                    Case 0
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_83
                    Case 1
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_87
                    Case 2
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_91
                    Case Else
                        Friend_Module_Table.dtOption_Select_25 = 0
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_83
                End Select

            Case 3


                Friend_Module_Table.dtIndex_Not_Use.Index_Type = "X"
                Select Case Friend_Module_Table.dtOption_Select_25
                    Case 0
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_84
                    Case 1
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_88
                    Case 2
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_92
                    Case Else
                        Friend_Module_Table.dtOption_Select_25 = 0
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_84
                End Select

            Case Else

                Friend_Module_Table.dtIndex_Not_Use.Index_Type = "S"

                Friend_Module_Table.dtOption_Nou_Use_Index_Type = 0

                Select Case Friend_Module_Table.dtOption_Select_25
                    Case 0
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_81

                    Case 1

                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_85

                    Case 2

                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_89

                    Case Else
                        Friend_Module_Table.dtOption_Select_25 = 0
                        Friend_Module_Table.dtIndex_Not_Use.Index_Height = Friend_Module_Table.dtOption_Select_81
                End Select

        End Select

        ' Only the widths 100, 150, 200, 250 and 300 are accepted, and any other value becomes 100
        ' in both the option and the template. The slot width is the button width plus 24, so 150
        ' gives 174.
        Select Case Friend_Module_Table.dtOption_Non_Use_Width
            Case 100, 150, 200, 250, 300

                Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width = Friend_Module_Table.dtOption_Non_Use_Width

            Case Else

                Friend_Module_Table.dtOption_Non_Use_Width = 100
                Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width = Friend_Module_Table.dtOption_Non_Use_Width

        End Select
        Friend_Module_Table.dtIndex_Not_Use.Index_Width = Friend_Module_Table.dtIndex_Not_Use.Index_Button_Width + 24

        ' Color numbers 0 to 5 map to fixed colors. Any other number puts MidnightBlue with number
        ' 0 into the template but leaves the option value unchanged, unlike the other settings in
        ' this method.
        Select Case Friend_Module_Table.dtOption_Non_Use_Color_No
            Case 0
                Friend_Module_Table.dtIndex_Not_Use.Index_Color = System.Drawing.Color.MidnightBlue
                Friend_Module_Table.dtIndex_Not_Use.Index_Color_No = 0
            Case 1
                Friend_Module_Table.dtIndex_Not_Use.Index_Color = System.Drawing.Color.Indigo
                Friend_Module_Table.dtIndex_Not_Use.Index_Color_No = 1
            Case 2
                Friend_Module_Table.dtIndex_Not_Use.Index_Color = System.Drawing.Color.Navy
                Friend_Module_Table.dtIndex_Not_Use.Index_Color_No = 2
            Case 3
                Friend_Module_Table.dtIndex_Not_Use.Index_Color = System.Drawing.Color.SlateGray
                Friend_Module_Table.dtIndex_Not_Use.Index_Color_No = 3
            Case 4
                Friend_Module_Table.dtIndex_Not_Use.Index_Color = System.Drawing.Color.Peru
                Friend_Module_Table.dtIndex_Not_Use.Index_Color_No = 4
            Case 5
                Friend_Module_Table.dtIndex_Not_Use.Index_Color = System.Drawing.Color.Maroon
                Friend_Module_Table.dtIndex_Not_Use.Index_Color_No = 5

            Case Else
                Friend_Module_Table.dtIndex_Not_Use.Index_Color = System.Drawing.Color.MidnightBlue
                Friend_Module_Table.dtIndex_Not_Use.Index_Color_No = 0
        End Select
        Friend_Module_Table.dtIndex_Not_Use.Index_Color_Font = System.Drawing.Color.White

        ' Text mode becomes C for 0 and L for 1. Icon mode below becomes S for 0 and N for 1. In
        ' both cases any other value falls back to the first choice and resets the option to 0.
        Select Case Friend_Module_Table.dtOption_Non_Use_Text_No
            Case 0
                Friend_Module_Table.dtIndex_Not_Use.Index_Text_Mode = "C"
            Case 1
                Friend_Module_Table.dtIndex_Not_Use.Index_Text_Mode = "L"
            Case Else
                Friend_Module_Table.dtIndex_Not_Use.Index_Text_Mode = "C"
                Friend_Module_Table.dtOption_Non_Use_Text_No = 0
        End Select
        Friend_Module_Table.dtIndex_Not_Use.Index_Text = "（未使用）"

        Select Case Friend_Module_Table.dtOption_Non_Use_Icon
            Case 0
                Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Mode = "S"
            Case 1
                Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Mode = "N"
            Case Else
                Friend_Module_Table.dtOption_Non_Use_Icon = 0
                Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Mode = "S"
        End Select
        Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Number = Friend_Module_Table.dtOption_Non_Use_Icon_No

        ' All four candidate icons, images 2 through 5 of Friend_Control_ImageList, are kept in
        ' the template. The icon number 0 to 3 picks the current one as image number + 2, so 1
        ' picks image 3. Any other number resets both the template and the option to 0.
        Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image1 = Friend_Control_ImageList.Images(2)
        Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image2 = Friend_Control_ImageList.Images(3)
        Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image3 = Friend_Control_ImageList.Images(4)
        Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image4 = Friend_Control_ImageList.Images(5)

        Select Case Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Number
            Case 0
                Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image = Friend_Control_ImageList.Images(2)
            Case 1
                Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image = Friend_Control_ImageList.Images(3)
            Case 2
                Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image = Friend_Control_ImageList.Images(4)
            Case 3
                Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image = Friend_Control_ImageList.Images(5)
            Case Else
                Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image = Friend_Control_ImageList.Images(2)
                Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Number = 0
                Friend_Module_Table.dtOption_Non_Use_Icon_No = 0
        End Select

    End Sub
    ''' <summary>
    ''' Drives startup as a state machine on dfMenu_Form_Mode, one step per tick. The timer is
    ''' disabled on entry, so it cannot fire again while a modal notice is open. Every branch that
    ''' does not leave the method reaches the re-arm at the end at 1000 ms, which overrides the 500
    ''' set in the SETUP branch. START ING falls straight through to that re-arm and so polls once a
    ''' second until the mode becomes START END.
    ''' </summary>
    Private Sub Friend_Menu_Start_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Main_Start_Timer.Tick
        Dim Wk_Msg As Short

        Friend_Main_Start_Timer.Enabled = False

        ' Temporary interval only. Every path that enables this timer again first sets its own
        ' interval.
        Friend_Main_Start_Timer.Interval = 60000

        Select Case Friend_Module_Table.dfMenu_Form_Mode
            Case "SETUP"
                ' The loading form is shown only when dtOption_Select_30 is zero. Setting
                ' dsStart_Loading_Mode to ACT stops the next step from showing the form a second
                ' time.
                If Friend_Module_Table.dtOption_Select_30 = 0 Then
                    If Not (Friend_Module_Table.dsStart_Loading_Mode = "ACT") Then
                        Friend_Module_Table.dtLoadlin_Form_Mode = "O"
                        Friend_Module_Table.dsStart_Loading_Mode = "ACT"
                        Friend_Loading_Form.Show()

                    End If
                End If


                Friend_Module_Table.dsMsgDialog_Msg = "【ソフト名称】ショートカットの友     " & "Friend of Shortcut" & vbCrLf &
                    "【　用　途　】インデックス型ランチャー" & vbCrLf &
                    vbCrLf &
                    "「Friend of Shortcut」をご利用頂きありがとうございます。！！    " & vbCrLf &
                    vbCrLf &
                    "試用のため一部の機能が制限されます。！！" & vbCrLf &
                    vbCrLf &
                    "気に入って頂けたらライセンスのご購入をお願いします。 ！！    " & vbCrLf &
                    vbCrLf &
                    "　コンピュータ　: " & Friend_Module_Table.dcProgram_Host_Name & vbCrLf &
                    "　ご利用ユーザ　: " & Friend_Module_Table.dcProgram_User_Name & " " & vbCrLf &
                    vbCrLf &
                    "　Friend of Shortcut  Version " & Friend_Module_Table.dcProgram_Version & "-" & Friend_Module_Table.dcProgram_Revision & " (" & Friend_Module_Table.dcProgram_key_Version & "." & Friend_Module_Table.dcProgram_key_Number & "_" & Friend_Module_Table.dtOption_Select_00 & Friend_Module_Table.dtOption_Select_01 & Friend_Module_Table.dtOption_Select_02 & Friend_Module_Table.dtOption_Select_03 & ") "


                Friend_Messge_OK_Form.ShowDialog()
                Friend_Messge_OK_Form.Dispose()
                ' After the trial notice, the next tick runs the SETUP END step.
                Friend_Module_Table.dfMenu_Form_Mode = "SETUP END"
                Friend_Main_Start_Timer.Interval = 500
                Friend_Main_Start_Timer.Enabled = True
            Case "SETUP END"
                Friend_Module_Table.dfMenu_Form_Mode = "START"
                If Friend_Module_Table.dtOption_Select_30 = 0 Then
                    If Not (Friend_Module_Table.dsStart_Loading_Mode = "ACT") Then
                        Friend_Module_Table.dtLoadlin_Form_Mode = "O"
                        Friend_Module_Table.dsStart_Loading_Mode = "ACT"
                        Friend_Loading_Form.Show()
                    End If
                End If
                ' The key status sets the license-related options. SETUP END sets options 00 and
                ' 59 to 1. LICENSE sets them to 0 and sets option 110. CANCEL quits before any
                ' registry save. Any other status leaves the options as they are.
                Select Case Friend_Module_Table.dcProgram_key_Status
                    Case "SETUP END"
                        Friend_Module_Table.dtOption_Select_00 = 1
                        Friend_Module_Table.dtOption_Select_59 = 1

                    Case "LICENSE"
                        Friend_Module_Table.dtOption_Select_00 = 0
                        Friend_Module_Table.dtOption_Select_59 = 0
                        Friend_Module_Table.dtOption_Select_110 = 1
                    Case "CANCEL"
                        Application.Exit()
                        Console.WriteLine("Exit")
                        Exit Sub
                End Select

                Wk_Msg = Friend_Module_Table.dtOption_Select_110

                ' Options are clamped again because the flags above have just changed. The current
                ' version and key values are copied into the Reg fields, and the version and
                ' registry state are saved.
                Friend_Main_Sub_Registry_Registry_SetUp()

                Friend_Module_Table.dcProgram_Reg_Version = Friend_Module_Table.dcProgram_Version
                Friend_Module_Table.dcProgram_Reg_Revision = Friend_Module_Table.dcProgram_Revision
                Friend_Module_Table.dcProgram_Reg_Key_Version = Friend_Module_Table.dcProgram_key_Version
                Friend_Module_Table.dcProgram_Reg_Key_Number = Friend_Module_Table.dcProgram_key_Number

                Friend_Module_Registry.Friend_Module_Registry_Sub_Version_Save()
                Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Save()

                Friend_Main_Start_Timer.Interval = 1000
                Friend_Main_Start_Timer.Enabled = True

            ' START ING keeps this branch from showing Friend_Start_Form again on the next tick.
            ' The mode has to be changed to START END elsewhere for startup to finish.
            Case "START"
                Friend_Module_Table.dfMenu_Form_Mode = "START ING"
                Friend_Main_Start_Timer.Enabled = False
                Friend_Start_Form.Show()
                Friend_Main_Start_Timer.Interval = 1000
                Friend_Main_Start_Timer.Enabled = True
            ' This is the final step. The mode becomes SERVISE, the host form is moved back from
            ' its off-screen position and made topmost, and Friend_Main_Proc_Timer starts the main
            ' loop. The method exits without re-arming, so the start timer stays off from this
            ' point.
            Case "START END"
                Friend_Module_Table.dfMenu_Form_Mode = "SERVISE"
                Friend_Module_Table.dtIndex_Form_Proc_Mode = "Menu"
                Friend_Module_Table.dtMenu_Group_Proc_Entry = 0

                Me.Left = Me.Width - 8

                If Friend_Module_Table.dcProgram_Memory_Mode = 1 Then
                    Friend_Module_Table.dcLog_Data = "Main Param Read Ended    "
                    Friend_Module_log.Friend_Module_Log_Sub_Memory_Data()
                End If

                Friend_Main_Proc_Timer.Interval = 200
                Friend_Main_Proc_Timer.Enabled = True

                Me.TopMost = True
                Exit Sub

            Case Else

        End Select

        Friend_Main_Start_Timer.Interval = 1000
        Friend_Main_Start_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Immediate shutdown. It closes the index forms and message forms, stops the main loop timer
    ''' and removes the tray icon before exiting. dsEnded_Form_Mode_Save is not set here, so the
    ''' FormClosing handler still saves master parameters and history.
    ''' </summary>
    Private Sub Friend_Of_Shortcut_ToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Friend_Main_Index_Term_Proc()

        Friend_Module_Table.dtMain_Form_Term = "TERM"
        Friend_Short_Msg_Form.Close()
        Friend_Short_Msg_Form.Dispose()

        Friend_Tool_Message_Form.Close()
        Friend_Tool_Message_Form.Dispose()

        Friend_Main_Proc_Timer.Stop()
        Friend_Main_Proc_Timer.Enabled = False

        ' The tray icon is disposed explicitly so that it does not linger in the notification area
        ' after the process ends.
        Friend_Main_NotifyIcon.Dispose()

        Application.Exit()

        Console.WriteLine("Exit")

        Me.Close()
        MyBase.Dispose()

        Exit Sub

    End Sub
    ''' <summary>
    ''' Unless the run is already marked SAVE, the master parameter copy and save run twice, first
    ''' with dcProgram_Index_Proc_Mode set to Mast and then with Windows, and the history file is
    ''' written last. The normal loop end, the duplicate-instance exit and the setup paths all set
    ''' SAVE; the tray icon click does not.
    ''' </summary>
    Private Sub Friend_Main_Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Select Case Friend_Module_Table.dsEnded_Form_Mode_Save
            Case "SAVE"

            Case Else
                Friend_Module_Table.dcProgram_Index_Proc_Mode = "Mast"
                Friend_Module_Param_Access.Friend_Module_Master_Param_Copy()
                Friend_Module_Param_Access.Friend_Module_Master_Param_Save()

                Friend_Module_Table.dcProgram_Index_Proc_Mode = "Windows"
                Friend_Module_Param_Access.Friend_Module_Master_Param_Copy()
                Friend_Module_Param_Access.Friend_Module_Master_Param_Save()

                Friend_Module_Access_History.Friend_Module_History_File_Output()

        End Select

    End Sub

    ''' <summary>
    ''' One-shot handler. The timer disables and disposes itself, and the whole interactive session
    ''' then runs inside this single tick as a loop over modal dialogs. dtMain_Form_Return, read
    ''' after each dialog closes, picks the next one. MENU shows the menu, and MENTE shows
    ''' Folder_Mente_Form. A Return of TERM, or a dtMain_Form_Mode of ABEND, leaves the loop.
    ''' </summary>
    Private Sub Friend_Main_Proc_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Main_Proc_Timer.Tick

        Friend_Main_Proc_Timer.Enabled = False

        Friend_Main_Proc_Timer.Dispose()

        Friend_Module_Filer_Process.Friend_Module_Process_Initilaize()

        Friend_Module_Table.dtMain_Form_Mode = "PROC"
        Friend_Module_Table.dtMain_Form_Status = "START"
        Friend_Module_Table.dtMain_Form_Return = "MENU"
        Friend_Module_Table.dcProgram_Index_Proc_Mode = "Mast"
        Do While Friend_Module_Table.dtMain_Form_Mode = "PROC"
            Select Case Friend_Module_Table.dtMain_Form_Return
                Case "MENU"
                    ' Directory processing runs before the watcher starts, and the watcher is
                    ' stopped as soon as the menu dialog returns. As a result, the watcher runs
                    ' for the span of the menu dialog and not while the maintenance form is open.
                    Friend_Module_Watcher_Directory.Friend_Module_Watcher_Directory_Proc()
                    Friend_Watcher_Timer_Start()
                    Friend_Menu_Form.ShowDialog()
                    Friend_Menu_Form.Dispose()
                    Friend_Watcher_Timer_Ended()
                    If Friend_Module_Table.dtMain_Form_Return = "TERM" Then
                        Exit Do
                    End If
                    If Friend_Module_Table.dtMain_Form_Mode = "ABEND" Then
                        Exit Do
                    End If

                    Friend_Module_Table.dtMain_Form_Status = "RESTART"
                Case "MENTE"
                    Folder_Mente_Form.ShowDialog()
                    Folder_Mente_Form.Dispose()
                    If Friend_Module_Table.dtMain_Form_Return = "TERM" Then
                        Exit Do
                    End If
                    If Friend_Module_Table.dtMain_Form_Mode = "ABEND" Then
                        Exit Do
                    End If
            End Select
        Loop

        ' Shutdown after the loop ends. The loading form is shown in mode T and Friend_Ended_Form
        ' runs modally. SAVE is then set so FormClosing skips its own parameter save. The version
        ' and registry state are saved, and the history log is written when debug or memory mode
        ' is on.
        Friend_Main_Index_Term_Proc()
        Friend_Module_Table.dtLoadlin_Form_Mode = "T"
        Friend_Module_Table.dfMenu_Form_Mode = "START"

        Friend_Loading_Form.Show()

        Friend_Ended_Form.ShowDialog()
        Friend_Module_Table.dfMenu_Form_Mode = "SAVE"
        Friend_Module_Table.dsEnded_Form_Mode_Save = "SAVE"

        System.Threading.Thread.Sleep(1000)

        Friend_Module_Registry.Friend_Module_Registry_Sub_Version_Save()
        Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Save()

        If Friend_Module_Table.dcProgram_Memory_Mode = 1 Then
            Friend_Module_Table.dcLog_Data = "Main Term Ended          "
            Friend_Module_log.Friend_Module_Log_Sub_Memory_Data()

        End If

        ' The history log is written when either the debug marker file or the memory marker file
        ' was found during Load.
        If Friend_Module_Table.dcProgram_Debag_Mode = 1 Or Friend_Module_Table.dcProgram_Memory_Mode = 1 Then
            Friend_Module_log.Friend_Module_Log_Sub_Rireki_Data_Output()

        End If

        Friend_Short_Msg_Form.Close()
        Friend_Short_Msg_Form.Dispose()

        Friend_Tool_Message_Form.Close()
        Friend_Tool_Message_Form.Dispose()

        Friend_Module_Table.dfMenu_Form_Mode = "TERM"
        System.Threading.Thread.Sleep(1000)

        Me.Visible = False
        Friend_Main_NotifyIcon.Dispose()

        Application.Exit()

        Console.WriteLine("Exit")

        Me.Close()
        MyBase.Dispose()

    End Sub
    ''' <summary>
    ''' Closes and disposes the forty index forms, Friend_Index_001_Form through
    ''' Friend_Index_040_Form, in order. The normal loop end, the menu item shutdown and the tray
    ''' icon click all call it.
    ''' </summary>
    Private Sub Friend_Main_Index_Term_Proc()

        Friend_Index_001_Form.Close()
        Friend_Index_001_Form.Dispose()

        Friend_Index_002_Form.Close()
        Friend_Index_002_Form.Dispose()

        Friend_Index_003_Form.Close()
        Friend_Index_003_Form.Dispose()

        Friend_Index_004_Form.Close()
        Friend_Index_004_Form.Dispose()

        Friend_Index_005_Form.Close()
        Friend_Index_005_Form.Dispose()

        Friend_Index_006_Form.Close()
        Friend_Index_006_Form.Dispose()

        Friend_Index_007_Form.Close()
        Friend_Index_007_Form.Dispose()

        Friend_Index_008_Form.Close()
        Friend_Index_008_Form.Dispose()

        Friend_Index_009_Form.Close()
        Friend_Index_009_Form.Dispose()

        Friend_Index_010_Form.Close()
        Friend_Index_010_Form.Dispose()

        Friend_Index_011_Form.Close()
        Friend_Index_011_Form.Dispose()

        Friend_Index_012_Form.Close()
        Friend_Index_012_Form.Dispose()

        Friend_Index_013_Form.Close()
        Friend_Index_013_Form.Dispose()

        Friend_Index_014_Form.Close()
        Friend_Index_014_Form.Dispose()

        Friend_Index_015_Form.Close()
        Friend_Index_015_Form.Dispose()

        Friend_Index_016_Form.Close()
        Friend_Index_016_Form.Dispose()

        Friend_Index_017_Form.Close()
        Friend_Index_017_Form.Dispose()

        Friend_Index_018_Form.Close()
        Friend_Index_018_Form.Dispose()

        Friend_Index_019_Form.Close()
        Friend_Index_019_Form.Dispose()

        Friend_Index_020_Form.Close()
        Friend_Index_020_Form.Dispose()

        Friend_Index_021_Form.Close()
        Friend_Index_021_Form.Dispose()

        Friend_Index_022_Form.Close()
        Friend_Index_022_Form.Dispose()

        Friend_Index_023_Form.Close()
        Friend_Index_023_Form.Dispose()

        Friend_Index_024_Form.Close()
        Friend_Index_024_Form.Dispose()

        Friend_Index_025_Form.Close()
        Friend_Index_025_Form.Dispose()

        Friend_Index_026_Form.Close()
        Friend_Index_026_Form.Dispose()

        Friend_Index_027_Form.Close()
        Friend_Index_027_Form.Dispose()

        Friend_Index_028_Form.Close()
        Friend_Index_028_Form.Dispose()

        Friend_Index_029_Form.Close()
        Friend_Index_029_Form.Dispose()

        Friend_Index_030_Form.Close()
        Friend_Index_030_Form.Dispose()

        Friend_Index_031_Form.Close()
        Friend_Index_031_Form.Dispose()

        Friend_Index_032_Form.Close()
        Friend_Index_032_Form.Dispose()

        Friend_Index_033_Form.Close()
        Friend_Index_033_Form.Dispose()

        Friend_Index_034_Form.Close()
        Friend_Index_034_Form.Dispose()

        Friend_Index_035_Form.Close()
        Friend_Index_035_Form.Dispose()

        Friend_Index_036_Form.Close()
        Friend_Index_036_Form.Dispose()

        Friend_Index_037_Form.Close()
        Friend_Index_037_Form.Dispose()

        Friend_Index_038_Form.Close()
        Friend_Index_038_Form.Dispose()

        Friend_Index_039_Form.Close()
        Friend_Index_039_Form.Dispose()

        Friend_Index_040_Form.Close()
        Friend_Index_040_Form.Dispose()

    End Sub

    ''' <summary>
    ''' Aborts the session. ABEND is set first, so the loop in Friend_Main_Proc_Timer_Tick leaves at
    ''' its next check once the dialog it waits on returns. Both processing timers are then stopped
    ''' and disposed, and every dialog and message form is closed. SAVE is not set, so FormClosing
    ''' still saves parameters and history.
    ''' </summary>
    Private Sub Friend_Main_NotifyIcon_Click(sender As Object, e As EventArgs) Handles Friend_Main_NotifyIcon.Click

        Friend_Module_Table.dtMain_Form_Mode = "ABEND"

        Friend_Main_Proc_Timer.Enabled = False
        Friend_Main_Proc_Timer.Dispose()

        Friend_Main_Waatcher_Proc_Timer.Enabled = False
        Friend_Main_Waatcher_Proc_Timer.Dispose()

        Friend_Main_Index_Term_Proc()

        Folder_Mente_Form.Close()
        Folder_Mente_Form.Dispose()

        Friend_Menu_Form.Close()
        Friend_Menu_Form.Dispose()

        Friend_Short_Msg_Form.Close()
        Friend_Short_Msg_Form.Dispose()

        Friend_Tool_Message_Form.Close()
        Friend_Tool_Message_Form.Dispose()

        Friend_Main_NotifyIcon.Dispose()
        Me.Close()
        MyBase.Dispose()

        Exit Sub

    End Sub

    ''' <summary>
    ''' An .Add_Index file that was waiting in Watcher when the menu pass began (mode "Copy") is
    ''' checked and merged once the menu is up, as the watcher tick does for one that arrives.
    ''' </summary>
    Private Sub Friend_Main_Add_Index_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Main_Add_Index_Timer.Tick
        Select Case Friend_Module_Table.dcProgram_Add_File_Mode
            Case "Copy"
                Friend_Menu_Form.Friend_Menu_Friend_of_Filer_Mode()

                ' Resetting the mode to Nothing makes later ticks do nothing until the mode is set
                ' to Copy again.
                Friend_Module_Table.dcProgram_Add_File_Mode = "Nothing"
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Sets the request flag to Start. When no watcher exists, it creates one on the Watcher
    ''' folder, shows a started notice and arms the 60-second watchdog timer. When a watcher already
    ''' exists, only the request flag changes, so neither the notice nor the timer is repeated.
    ''' </summary>
    Private Sub Friend_Watcher_Timer_Start()

        Dim dwk_String As String

        Friend_Module_Table.dtWatcher_Request = "Start"

        If Friend_Main_Watcher Is Nothing Then

            Friend_Main_Watcher = New FileSystemWatcher()

            ' Replacing backslashes with the platform separator leaves the path unchanged on
            ' Windows. An empty Filter watches every file. SynchronizingObject set to Me delivers
            ' the events on the form's UI thread, so the handlers and the dialogs never touch the
            ' table fields at the same time.
            Friend_Main_Watcher.Path = Friend_Module_Table.dcProgram_Watcher_File_Dir.Replace("\", IO.Path.DirectorySeparatorChar)

            Friend_Main_Watcher.NotifyFilter = IO.NotifyFilters.LastWrite Or IO.NotifyFilters.LastAccess Or IO.NotifyFilters.FileName Or IO.NotifyFilters.DirectoryName
            Friend_Main_Watcher.Filter = ""

            Friend_Main_Watcher.SynchronizingObject = Me

            AddHandler Friend_Main_Watcher.Changed, AddressOf Friend_Main_Watcher_Changed
            AddHandler Friend_Main_Watcher.Created, AddressOf Friend_Main_Watcher_Changed
            AddHandler Friend_Main_Watcher.Deleted, AddressOf Friend_Main_Watcher_Changed
            AddHandler Friend_Main_Watcher.Renamed, AddressOf Friend_Main_Watcher_Changed

            Friend_Main_Watcher.EnableRaisingEvents = True


            Friend_Module_Table.dtShort_Msg_Width = 200
            Friend_Module_Table.dtShort_Msg_Top = Me.Top
            ' The notice is 200 pixels wide, placed at the form's Top and offset from the left by
            ' the open menu width.
            Friend_Module_Table.dtShort_Msg_Left = Friend_Module_Table.dtMenu_Form_Width_Open

            dwk_String = "*I Friend_of_Shortcut Watcher" & vbCrLf &
                       "アクセス監視を開始しました。"
            Friend_Module_Table.dtShort_Msg = dwk_String

            Friend_Main_Short_Msg()

            Friend_Main_Watcher_Timer.Interval = 60000
            Friend_Main_Watcher_Timer.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Stops the watchdog first so that it cannot rebuild the watcher. When the watcher is raising
    ''' events, it then disables it, disposes it, sets it back to Nothing and shows a stopped
    ''' notice.
    ''' </summary>
    Private Sub Friend_Watcher_Timer_Ended()

        Dim dwk_String As String

        Friend_Module_Table.dtWatcher_Request = "Ended"
        Friend_Main_Watcher_Timer.Enabled = False

        If Friend_Main_Watcher.EnableRaisingEvents = True Then

            Friend_Main_Watcher.EnableRaisingEvents = False

            Friend_Main_Watcher.Dispose()
            Friend_Main_Watcher = Nothing

            Friend_Module_Table.dtShort_Msg_Width = 200
            Friend_Module_Table.dtShort_Msg_Top = Me.Top
            Friend_Module_Table.dtShort_Msg_Left = Friend_Module_Table.dtMenu_Form_Width_Open

            dwk_String = "*I Friend_of_Shortcut Watcher" & vbCrLf &
                       "アクセス監視を停止しました。"
            Friend_Module_Table.dtShort_Msg = dwk_String

            Friend_Main_Short_Msg()

        End If

    End Sub


    ''' <summary>
    ''' Watchdog that runs every 60 seconds while the request is Start. An existing watcher only
    ''' re-arms the timer. A missing watcher is rebuilt with the same settings as in
    ''' Friend_Watcher_Timer_Start, but without a notice, so any settings change must be made in
    ''' both places. Once the request is Ended, the timer stays off.
    ''' </summary>
    Private Sub Friend_Main_Watcher_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Main_Watcher_Timer.Tick

        Friend_Main_Watcher_Timer.Enabled = False

        If Friend_Module_Table.dtWatcher_Request = "Start" Then
            If Not Friend_Main_Watcher Is Nothing Then

                Friend_Main_Watcher_Timer.Interval = 60000
                Friend_Main_Watcher_Timer.Enabled = True

            Else

                Friend_Main_Watcher = New FileSystemWatcher()

                Friend_Main_Watcher.Path = Friend_Module_Table.dcProgram_Watcher_File_Dir.Replace("\", IO.Path.DirectorySeparatorChar)

                Friend_Main_Watcher.NotifyFilter = IO.NotifyFilters.LastWrite Or IO.NotifyFilters.LastAccess Or IO.NotifyFilters.FileName Or IO.NotifyFilters.DirectoryName
                Friend_Main_Watcher.Filter = ""

                Friend_Main_Watcher.SynchronizingObject = Me

                AddHandler Friend_Main_Watcher.Changed, AddressOf Friend_Main_Watcher_Changed
                AddHandler Friend_Main_Watcher.Created, AddressOf Friend_Main_Watcher_Changed
                AddHandler Friend_Main_Watcher.Deleted, AddressOf Friend_Main_Watcher_Changed
                AddHandler Friend_Main_Watcher.Renamed, AddressOf Friend_Main_Watcher_Changed

                Friend_Main_Watcher.EnableRaisingEvents = True

                Friend_Main_Watcher_Timer.Interval = 60000
                Friend_Main_Watcher_Timer.Enabled = True


            End If

        End If

    End Sub

    ''' <summary>
    ''' Turns the change type into the status text and stores the full path; for a Renamed event
    ''' this is the new path. Only additions and deletions reach the queue in
    ''' Friend_Main_Watcher_File_Check. Changed and Renamed events only update the status and path
    ''' fields.
    ''' </summary>
    Private Sub Friend_Main_Watcher_Changed(source As Object, e As FileSystemEventArgs)

        Select Case e.ChangeType
            Case WatcherChangeTypes.Changed
                Friend_Module_Table.dtWatcher_Change_Status = "Changed"
            Case WatcherChangeTypes.Created
                Friend_Module_Table.dtWatcher_Change_Status = "Add"
            Case WatcherChangeTypes.Deleted
                Friend_Module_Table.dtWatcher_Change_Status = "Delete"
            Case WatcherChangeTypes.Renamed
                Friend_Module_Table.dtWatcher_Change_Status = "Renamed"
        End Select
        Friend_Module_Table.dtWatcher_Change_Path = e.FullPath

        Select Case Friend_Module_Table.dtWatcher_Change_Status
            Case "Add"
                Friend_Main_Watcher_File_Check()
            Case "Delete"
                Friend_Main_Watcher_File_Check()
            Case "Changed"
            Case "Renamed"
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' dtWatcher_Wait guards the queue: W means free and P means busy. This method and the
    ''' processing tick both wait for W, set P, and restore W when they finish. An event that
    ''' arrives while the queue count is zero becomes the current entry and arms the processing
    ''' timer. Later events fill dtWatcher_Proc until the count reaches dtWatcher_Proc_Max_Entry,
    ''' and any event after that is dropped.
    ''' </summary>
    Private Sub Friend_Main_Watcher_File_Check()

        Dim dwk_Information As FileInfo

        dwk_Information = New FileInfo(Friend_Module_Table.dtWatcher_Change_Path)
        Friend_Module_Table.dtWatcher_Change_File_Name = dwk_Information.Name
        ' Extension includes the leading dot, so a file named list.Add_Index gives .Add_Index.
        ' That is the exact text the processing tick compares against.
        Friend_Module_Table.dtWatcher_Change_File_Kaku = dwk_Information.Extension

        Do While Not (Friend_Module_Table.dtWatcher_Wait = "W")
            System.Threading.Thread.Sleep(Friend_Module_Table.dtWatcher_Wait_Timer)
        Loop

        Friend_Module_Table.dtWatcher_Wait = "P"

        If Friend_Module_Table.dtWatcher_Proc_Use_Entry = 0 Then

            Friend_Module_Table.dtWatcher_Proc_Use_Entry += 1

            Friend_Module_Table.dtWatcher_Proc_Status = Friend_Module_Table.dtWatcher_Change_Status

            Friend_Module_Table.dtWatcher_Proc_File_Name = Friend_Module_Table.dtWatcher_Change_File_Name
            Friend_Module_Table.dtWatcher_Proc_File_Kaku = Friend_Module_Table.dtWatcher_Change_File_Kaku
            Friend_Module_Table.dtWatcher_Proc_Path = Friend_Module_Table.dtWatcher_Change_Path

            Friend_Main_Waatcher_Proc_Timer.Interval = 200
            Friend_Main_Waatcher_Proc_Timer.Enabled = True

        ElseIf Friend_Module_Table.dtWatcher_Proc_Use_Entry < Friend_Module_Table.dtWatcher_Proc_Max_Entry Then

            ' Use_Entry counts the current event too, so before the increment the event is stored
            ' at index Use_Entry - 1. For example, the second event of a burst lands at index 0.
            Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Use_Entry - 1).Status = Friend_Module_Table.dtWatcher_Change_Status
            Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Use_Entry - 1).File_Name = Friend_Module_Table.dtWatcher_Change_File_Name
            Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Use_Entry - 1).File_Kaku = Friend_Module_Table.dtWatcher_Change_File_Kaku
            Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Use_Entry - 1).Path = Friend_Module_Table.dtWatcher_Change_Path

            ' For example, with a count of 3 (one current entry plus two queued at indexes 0 and
            ' 1), a new event is stored at index 2 and the count becomes 4.
            Friend_Module_Table.dtWatcher_Proc_Use_Entry += 1

        End If

        Friend_Module_Table.dtWatcher_Wait = "W"

    End Sub

    ''' <summary>
    ''' Handles the current entry, then takes the next one from the queue. Only Add events do any
    ''' work. An .Add_Index file is merged through the menu form, and dcProgram_Add_File_Mode then
    ''' picks the notice: Make means done, Over means too few free entries, and Nothing means no
    ''' index data. .Start and .Ended files make Friend_Module_Filer_Process read process data. .Msg
    ''' files and deletions change nothing here.
    ''' </summary>
    Private Sub Friend_Main_Waatcher_Proc_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Main_Waatcher_Proc_Timer.Tick

        ' Disabled first so the timer cannot fire again while a merge or notice is running. It is
        ' re-enabled below only while entries remain.
        Friend_Main_Waatcher_Proc_Timer.Enabled = False


        Select Case Friend_Module_Table.dtWatcher_Proc_Status
            Case "Add"
                Select Case Friend_Module_Table.dtWatcher_Proc_File_Kaku
                    Case ".Add_Index"

                        Friend_Menu_Form.Friend_Menu_Friend_of_Filer_Mode()

                        Select Case Friend_Module_Table.dcProgram_Add_File_Mode
                            Case "Make"

                                Friend_Module_Table.dtShort_Msg_Width = 200
                                Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                Friend_Module_Table.dtShort_Msg_Left = Me.Width
                                Friend_Module_Table.dtShort_Msg = "*I インデックス追加" & vbCrLf &
                                                                    "インデックスの追加を終了しました。"
                                Friend_Main_Short_Msg()

                            Case "Over"

                                Friend_Module_Table.dtShort_Msg_Width = 200
                                Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                Friend_Module_Table.dtShort_Msg_Left = Me.Width
                                Friend_Module_Table.dtShort_Msg = "*W インデックス追加不可" & vbCrLf &
                                                                    "インデックスのエントリ数不足です。"
                                Friend_Main_Short_Msg()


                            Case "Nothing"

                                Friend_Module_Table.dtShort_Msg_Width = 200
                                Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                Friend_Module_Table.dtShort_Msg_Left = Me.Width
                                Friend_Module_Table.dtShort_Msg = "*W インデックス追加不可" & vbCrLf &
                                                                    "追加するインデックス情報が有りません。"
                                Friend_Main_Short_Msg()

                        End Select


                    Case ".Msg"
                    Case ".Start"

                        Friend_Module_Filer_Process.Friend_Module_Process_Data_Read()

                    Case ".Ended"

                        Friend_Module_Filer_Process.Friend_Module_Process_Data_Read()

                End Select

            Case "Delete"

        End Select

        Do While Not (Friend_Module_Table.dtWatcher_Wait = "W")
            System.Threading.Thread.Sleep(Friend_Module_Table.dtWatcher_Wait_Timer)
        Loop

        Friend_Module_Table.dtWatcher_Wait = "P"

        ' The current entry is done. While entries remain, the entry at index 0 becomes the current
        ' one and the array shifts down by one. The timer is re-armed so the next entry is handled
        ' 200 ms later.
        Friend_Module_Table.dtWatcher_Proc_Use_Entry = Friend_Module_Table.dtWatcher_Proc_Use_Entry - 1
        ' When the count reaches zero, the timer stays off, and the next event becomes the current
        ' entry directly in Friend_Main_Watcher_File_Check.
        If Friend_Module_Table.dtWatcher_Proc_Use_Entry > 0 Then

            Friend_Module_Table.dtWatcher_Proc_Entry = 1
            Friend_Module_Table.dtWatcher_Proc_Status = Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry - 1).Status
            Friend_Module_Table.dtWatcher_Proc_File_Name = Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry - 1).File_Name
            Friend_Module_Table.dtWatcher_Proc_File_Kaku = Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry - 1).File_Kaku
            Friend_Module_Table.dtWatcher_Proc_Path = Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry - 1).Path

            ' For example, a count of 3 on entry drops to 2, and index 0 becomes the current
            ' entry. The loop then copies index 1 to index 0 and index 2 to index 1.
            For Friend_Module_Table.dtWatcher_Proc_Entry = 1 To Friend_Module_Table.dtWatcher_Proc_Use_Entry

                Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry - 1).Status = Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry).Status
                Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry - 1).File_Name = Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry).File_Name
                Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry - 1).File_Kaku = Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry).File_Kaku
                Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry - 1).Path = Friend_Module_Table.dtWatcher_Proc(Friend_Module_Table.dtWatcher_Proc_Entry).Path

            Next

            Friend_Main_Waatcher_Proc_Timer.Enabled = True

        End If

        Friend_Module_Table.dtWatcher_Wait = "W"

    End Sub


End Class
