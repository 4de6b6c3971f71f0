' Runs the startup and keyboard handling of a Windows Forms filer window that may run as several
' instances at once. The Load handler counts running processes with the same name and checks
' registry setup, command mode and home folder. It then prepares the working folders and places
' the window by its instance number. Next it shows the path form modally and, on a Read result,
' writes a start record to the watcher folder and builds the folder and index views. State passes
' through shared fields set here and read by the called routines, so call order in Load matters,
' and every failed check calls Application.Exit and leaves Load early.
Imports System.IO

Partial Public Class Friend_Main_Filer_Form

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup sequence: each check below may end the program, and later steps rely on fields
    ''' filled by earlier calls, so steps should not be reordered without tracing which shared
    ''' fields each routine reads.
    ''' </summary>
    Private Sub Friend_Main_Filer_Form_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load

        '/* ------------------------------------ */
        '/*  Local  Setup                        */
        '/* ------------------------------------ */

        Dim Screen_Rect As System.Drawing.Rectangle
        Dim fdtTime As DateTime = DateTime.Now
        Dim fdcNowhour As String
        Dim fdcNowminute As String
        Dim fdcProcess_Name As String

        ' The process name, not the window title, is what GetProcessesByName matches, so every
        ' running copy of this executable is counted, including this one.
        fdcProcess_Name = Process.GetCurrentProcess().ProcessName
        dtProgram_Process_ID = Process.GetCurrentProcess().Id
        Me.Text = "Friend_of_Filer" & "(" & dtProgram_Process_ID & ")"
        ' The count doubles as this instance's number: the first copy sees 1, a third concurrent
        ' copy sees 3, and it drives the window offset and the first-instance registry save below.
        dtProgram_Process = Process.GetProcessesByName(fdcProcess_Name).Length
        ' Must run before the count check so the message routine and later code have their tables
        ' ready.
        Folder_Friend_Module_Table_Sub_First_Initilaize()

        '/* ------------------------------------ */
        '/*  Programe Call Status View Process   */
        '/* ------------------------------------ */
        If (dtProgram_Process >= 1) And (dtProgram_Process <= 10) Then
            ' Next Process
        Else
            ' Counts outside 1 to 10 (for example an eleventh concurrent copy) show the folder
            ' error and stop.
            Friend_Filer_Message_Folder_Error()
            Application.Exit()
            Exit Sub
        End If
        ' Form colors are read from option fields here, before the registry initialize call
        ' further down.
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' WorkingArea excludes the taskbar, so the max width and height stored below are the
        ' usable desktop size, not the full screen.
        Screen_Rect = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea ' windows size
        dcProgram_Msg_Title = "［Friend of Filer］Process Version " _
                          & dcProgram_Version & " - " _
                          & dcProgram_Revision & " ( " _
                          & dcProgram_key_Version & " - " _
                          & dcProgram_key_Number & " ) "

        dcWindows_Maximized_Height = Screen_Rect.Height
        dcWindows_Max_Height = dcWindows_Maximized_Height
        dcWindows_Maximized_Width = Screen_Rect.Width
        dcWindows_Max_Width = dcWindows_Maximized_Width
        fdcNowhour = fdtTime.ToString("yyyyMMdd")
        fdcNowminute = fdtTime.ToString("HHmmss")
        ' Registry initialize fills the key status, registration mode and home directory options
        ' tested in the checks that follow.
        Friend_Module_Registry_Initilaize()

        ' A key status of "SETUP END" passes directly; otherwise a "LICENSE" mode also passes
        ' through its empty case, "VERSION" shows the version error and exits, and any other mode
        ' is treated as not set up.
        Select Case dcProgram_key_Status
            Case "SETUP END"
                dtFolder_Proc_Mode = "SETUP END"
            Case Else
                Select Case dcProgram_Reg_Mode
                    Case "LICENSE"
                    Case "VERSION"
                        Friend_Filer_Message_Version_Error()
                        Application.Exit()
                        Exit Sub
                    Case Else
                        Friend_Filer_Message_Non_Setup()
                        Application.Exit()
                        Exit Sub
                End Select
        End Select

        ' The literal text "Nothing" in the home directory option means setup never stored a
        ' folder, so startup stops.
        If dtOption_Home_Dir = "Nothing" Then
            Friend_Filer_Message_Non_Setup()
            Application.Exit()
            Exit Sub
        End If

        ' Registry Cooperation Setup
        If dtProgram_Process = 1 Then
            ' Only the first instance (process count 1) saves the cooperation registry data, so
            ' later copies do not overwrite it.
            Friend_Module_Registry_Sub_Cooperation_Save()
        End If

        ' Menu button colors are applied only after the setup checks have passed.
        Friend_Main_Color_Image_Setup()

        '-------------------------------------------
        ' Folder Other Start Open Process
        Friend_Short_Msg_Form.Show()
        Friend_Tool_Message_Form.Show()
        ' This check sets the folder mode field; any value other than "Non Error" ends startup
        ' without a message here.
        Friend_Main_Exec_Interface_Check()
        If dcProgram_Folder_Mode = "Non Error" Then
            ' Call Program Rwade 
        Else
            Application.Exit()
            Exit Sub
        End If

        ' In TEST mode the registry home directory is copied into the program home directory, so
        ' the equality check below always passes for that mode.
        If dcCommand_Cmmand_003 = "TEST" Then
            dcProgram_Home_Dir = dtOption_Home_Dir
        ElseIf (dcCommand_Entry = 4) And (dcCommand_Cmmand_004 = "Tester") Then

        Else
            'Set Registory  OK
        End If

        ' With four command entries and a fourth command of "Tester", the home directory becomes
        ' the executable's folder and the registry comparison is skipped.
        If (dcCommand_Entry = 4) And (dcCommand_Cmmand_004 = "Tester") Then
            dcProgram_Home_Dir = Application.StartupPath
        Else
            ' In every other mode the registry home directory must equal the program home
            ' directory exactly (a plain string compare), or the home folder error is shown and
            ' the program exits.
            If dtOption_Home_Dir = dcProgram_Home_Dir Then
            Else
                Friend_Filer_Home_Dir_Error_File()
                Application.Exit()
                Exit Sub
            End If
        End If

        ' A zero or negative option 13 is replaced by 36 and written back to the registry, so
        ' later runs read the stored value.
        If dtOption_Select_13 > 0 Then
        Else
            dtOption_Select_13 = 36
            Friend_Module_Registry_Sub_Registry_Save()
        End If

        ' Each working path is the home directory joined directly to its sub-path, so the sub-path
        ' values must carry their own separator.
        dcProgram_Proc_File_Dir = dcProgram_Home_Dir & dcProgram_Proc_Dir
        dcProgram_Image_File_Dir = dcProgram_Home_Dir & dcProgram_Image_Dir
        dcProgram_BackUp_File_Dir = dcProgram_Home_Dir & dcProgram_BackUp_Dir
        dcProgram_Temp_File_Dir = dcProgram_Home_Dir & dcProgram_Temp_Dir
        dcProgram_Watcher_File_Dir = dcProgram_Home_Dir & dcProgram_Watcher_Dir
        Friend_Module_Etc_Sub_Temp_Dir_Check()
        ' The watcher folder must exist before the start record is written into it further down.
        If Directory.Exists(dcProgram_Watcher_File_Dir) Then
        Else
            My.Computer.FileSystem.CreateDirectory(dcProgram_Watcher_File_Dir)
        End If

        ' History  file dir Check
        dcProgram_History_File_Dir = dcProgram_Home_Dir & dcProgram_History_Dir
        ' The history folder is created on demand, the same way as the watcher folder.
        If Directory.Exists(dcProgram_History_File_Dir) = True Then
            ' 存在する場合の処理
        Else
            ' 存在しない場合の処理
            My.Computer.FileSystem.CreateDirectory(dcProgram_History_File_Dir)
        End If

        ' A status of "N" after the backup folder delete means success; any other value shows an
        ' error but startup continues.
        Friend_Module_File_BackUp_DIR_Delete()
        If dtFile_IO_Status = "N" Then
            ' Right No Error
        Else
            ' Right Error Message
            Friend_Filer_Home_Dir_BackUp_Error()
        End If

        '/* ------------------------------------ */
        '/*  Disiable Button Reset               */
        '/* ------------------------------------ */
        Friend_Filer_Sort_Button.Enabled = False
        ' Sort stays disabled until index data is found below.
        Friend_Main_Icon_List_Make()
        '/* ------------------------------------ */
        ' Folder Form Setup Important
        '/* ------------------------------------ */
        dtFolder_Form_Height = 48
        dtFolder_Form_Width = 540
        dtFolder_Form_Image_Width = Friend_Filer_Image_Button.Width
        ' Each instance is stacked one form height lower than the previous one: with 48 pixels per
        ' form, instance 1 sits at top 0 and instance 3 at top 96.
        dtFolder_Form_Top = 0 + (dtFolder_Form_Height * dtProgram_Process) - dtFolder_Form_Height
        ' The form is right-aligned and shifted left by one image button width per extra instance;
        ' for a 1920 wide work area, a 40 pixel button and instance 3, left is (1920 - 540) - (120
        ' - 40) = 1300.
        dtFolder_Form_Left = (dcWindows_Max_Width - dtFolder_Form_Width) - (dtFolder_Form_Image_Width * dtProgram_Process - dtFolder_Form_Image_Width)
        '/* ------------------------------------ */
        ' Call Folder Path Make 
        '/* ------------------------------------ */
        dtPath_Form_Call_Path = dtFolder_Call_Path
        dtPath_Form_Call_Dir = dtFolder_Call_Dir
        dtPath_Form_Call_File_Name = dtFolder_Call_File_Name

        ' The third command decides the path form mode: executable or shortcut launches open it in
        ' Make mode, folder-type launches in Read mode, and any other value exits before the form
        ' is shown.
        Select Case dcCommand_Cmmand_003
            Case "exefile", "lnkfile"
                '/* ------------------------------------ */
                ' Parameter None
                '/* ------------------------------------ */
                dtPath_Form_Mode = "Make"
                ' ShowDialog blocks until the path form closes, and that form is expected to set
                ' the return field read just below.
                Friend_File_Path_Form.ShowDialog()
            Case "Desktop", "Drive", "Directory", "REG", "TEST"
                '/* ------------------------------------ */
                ' From Folder
                '/* ------------------------------------ */
                dtPath_Form_Mode = "Read"
                Friend_File_Path_Form.ShowDialog()
            Case Else
                Application.Exit()
                Exit Sub
        End Select
        ' Only a "Read" return continues; "Access" reports an access error first, while "Table"
        ' and any other value exit silently.
        Select Case dtPath_Form_Return
            Case "Read"
                ' READ File 
                Friend_Main_Start_File_Make()
                '/* ------------------------------------ */
                ' Folder Image Flom Setup
                '/* ------------------------------------ */
                Friend_Main_Form_Image_Data_Setup()
                Friend_Main_Folder_Form_Image_Data_Setup()
                '/* ------------------------------------ */
                ' Index File Read and Index table Setup
                '/* ------------------------------------ */
                Friend_Module_Index_Process.Friend_Module_Index_Page()
                ' Page numbers are 1-based while the page array is 0-based, hence the minus one
                ' when reading page 1 below.
                dtPage_Proc_Entry = 1 ' But Default
                ' A positive ended entry means index data exists, so the first page's start, end
                ' and stock entries bound the visible folders and sorting is allowed.
                If dtFolder_Data_Ended_Entry > 0 Then
                    ' Index Data Fund
                    dtFolder_Start_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Start_Entry
                    dtFolder_Ended_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Ended_Entry
                    dtFolder_Stock_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry
                    Friend_Main_Index_Form_Image_Data_Setup()
                    Friend_Filer_Sort_Button.Enabled = True
                Else
                    'Index Data Not
                    dtFolder_Start_Folder_Entry = 0
                    dtFolder_Ended_Folder_Entry = 0
                    dtFolder_Stock_Folder_Entry = 0
                    dtFolder_Index_Start_Entry = 0
                    dtFolder_Index_Ended_Entry = 0
                    Friend_Filer_Sort_Button.Enabled = False
                End If
                ' "O" marks the index as open; Alt+K in the key handler reads this value to choose
                ' between the close and open buttons.
                dtFolder_Control_Reqest = "O"c
                Friend_Main_Folder_Index_Form_Open()
                '/* ------------------------------------ */
                ' Folder Index Form Load Start
                '/* ------------------------------------ */
                dtFolder_Form_Button_Check = "Name"

            Case "Access"
                ' Access Error
                Friend_Filer_Accsess_Error_File()
                Application.Exit()
                Exit Sub

            Case "Table"
                Application.Exit()
                Exit Sub
            Case Else

                Application.Exit()
                Exit Sub
        End Select
        ' Memory Open and Term buttons are usable only when option 56 is 1, 2 or 3; otherwise they
        ' are disabled and blanked.
        Select Case dtOption_Select_56
            Case 1 To 3
                Friend_Filer_Mem_Open_Button.Enabled = True
                Friend_Filer_Mem_Term_Button.Enabled = True
                Friend_Filer_Mem_Open_Button.Text = "Open"
                Friend_Filer_Mem_Term_Button.Text = "Term"
            Case Else
                Friend_Filer_Mem_Open_Button.Enabled = False
                Friend_Filer_Mem_Term_Button.Enabled = False
                Friend_Filer_Mem_Open_Button.Text = ""
                Friend_Filer_Mem_Term_Button.Text = ""
        End Select

        ' Setting TopMost and then clearing it brings the window to the front once without leaving
        ' it always on top.
        Me.TopMost = True
        Me.TopMost = False

    End Sub

    ''' <summary>
    ''' Gives every menu and navigation button the same menu font and background colors from the
    ''' options.
    ''' </summary>
    Private Sub Friend_Main_Color_Image_Setup()
        '/* ------------------------------------ */
        ' Folder Select Menu Color and Image Setup
        '/* ------------------------------------ */
        Friend_Filer_Image_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Image_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Filer_Data_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Data_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Filer_Menu_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Menu_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Filer_Menu_Help_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Menu_Help_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Filer_Menu_Term_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Menu_Term_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Filer_Title_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Title_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Filer_Index_Close_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Index_Close_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Filer_Index_Open_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Index_Open_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Filer_Sort_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Sort_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Filer_Menu_UP_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Menu_UP_Button.BackColor = dtOption_Color_Menu_Button
        Friend_Filer_Menu_DOWN_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Friend_Filer_Menu_DOWN_Button.BackColor = dtOption_Color_Menu_Button

    End Sub

    ''' <summary>
    ''' Delegates the short message display to the already shown short message form.
    ''' </summary>
    Private Sub Friend_Main_Short_Msg()

        Friend_Short_Msg_Form.Friend_Short_Msg_Control()
    End Sub

    ''' <summary>
    ''' Writes a small start record for this instance into the watcher folder as comma-separated
    ''' "name ,value" lines ending in CRLF.
    ''' </summary>
    Private Sub Friend_Main_Start_File_Make()
        Dim fdcRec As String
        Dim fdcNowhour As String
        Dim fdcNowminute As String
        Dim fdcProc_File_Path As String ' out_data
        Dim fdtNow_Time As DateTime ' IN Entry


        fdcNowhour = Format(Now, "yyyyMMdd")
        fdcNowminute = Format(Now, "HHmmss")
        fdtNow_Time = Now
        ' The file name has one-second resolution, so two records made in the same second share
        ' one name, and the append flag adds to that file instead of replacing it.
        fdcProc_File_Path = dcProgram_Watcher_File_Dir & "\" & "Process_" & fdcNowhour & fdcNowminute & ".Start"

        ' System.Text.Encoding.Default writes in the system ANSI code page, not UTF-8, so readers
        ' of these files must use the same encoding.
        Using fdRec_File_Stream As StreamWriter = New _
                               StreamWriter(fdcProc_File_Path, True, System.Text.Encoding.Default)
            ' Errors raised while writing are caught and discarded so a logging failure does not
            ' stop startup; the stream itself is opened by the Using line, before this Try.
            Try

                ' The instance number is written with an "F" prefix here, for example "F2" for the
                ' second copy, while the ended record writes the bare number.
                fdcRec = "Friend_of_Filer_Proc ,F" & dtProgram_Process & ControlChars.Cr + ControlChars.Lf
                fdRec_File_Stream.Write(fdcRec)
                fdcRec = "dtProcess_Process_No ," & dtProgram_Process_ID & ControlChars.Cr + ControlChars.Lf
                fdRec_File_Stream.Write(fdcRec)
                fdcRec = "dtProcess_Path       ," & dtFolder_Call_Path & ControlChars.Cr + ControlChars.Lf
                fdRec_File_Stream.Write(fdcRec)
                fdcRec = "dtProcess_Start_Time ," & fdtNow_Time & ControlChars.Cr + ControlChars.Lf
                fdRec_File_Stream.Write(fdcRec)
            Catch Exp As Exception

            Finally


            End Try

        End Using

    End Sub
    ''' <summary>
    ''' Mirrors the start record with an ".Ended" extension and an end time field, using the same
    ''' watcher folder, naming, append mode and encoding.
    ''' </summary>
    Private Sub Friend_Main_Ended_File_Make()
        Dim fdcRec As String
        Dim fdcNowhour As String
        Dim fdcNowminute As String
        Dim fdcProc_File_Path As String ' out_data
        Dim fdtNow_Time As DateTime ' IN Entry


        fdcNowhour = Format(Now, "yyyyMMdd")
        fdcNowminute = Format(Now, "HHmmss")
        fdtNow_Time = Now
        fdcProc_File_Path = dcProgram_Watcher_File_Dir & "\" & "Process_" & fdcNowhour & fdcNowminute & ".Ended"

        Using fdRec_File_Stream As StreamWriter = New _
                               StreamWriter(fdcProc_File_Path, True, System.Text.Encoding.Default)
            Try

                ' No "F" prefix here, so the ended record holds only the number, such as "2",
                ' unlike the start record's "F2".
                fdcRec = "Friend_of_Filer_Proc ," & dtProgram_Process & ControlChars.Cr + ControlChars.Lf
                fdRec_File_Stream.Write(fdcRec)
                fdcRec = "dtProcess_Process_No ," & dtProgram_Process_ID & ControlChars.Cr + ControlChars.Lf
                fdRec_File_Stream.Write(fdcRec)
                fdcRec = "dtProcess_Path       ," & dtFolder_Call_Path & ControlChars.Cr + ControlChars.Lf
                fdRec_File_Stream.Write(fdcRec)
                fdcRec = "dtProcess_Ended_Time ," & fdtNow_Time & ControlChars.Cr + ControlChars.Lf
                fdRec_File_Stream.Write(fdcRec)
            Catch Exp As Exception

            Finally


            End Try

        End Using

    End Sub
    '/* ------------------------------------ */
    ' Show の後にして、Active できる・・多分 
    '/* ------------------------------------ */
    Public Sub Friend_Main_Short_Msg_Topmost()
        ' Same front-then-release toggle as the end of Load, callable from other forms after they
        ' are shown.
        Me.TopMost = True
        Me.TopMost = False

    End Sub
    ''' <summary>
    ''' Maps keyboard shortcuts onto the form's buttons and index navigation routines.
    ''' </summary>
    Private Sub Friend_Main_Filer_Form_KeyDown(sender As Object, e As KeyEventArgs) _
            Handles Me.KeyDown
        ' Without Alt only PageUp and PageDown are handled, each pressing its button if enabled,
        ' and every other key is ignored.
        If e.Alt = False Then
            Select Case e.KeyCode
                Case Keys.PageUp
                    If Friend_Filer_Menu_UP_Button.Enabled = True Then
                        Friend_Filer_Menu_UP_Button.PerformClick()
                    End If
                Case Keys.PageDown
                    If Friend_Filer_Menu_DOWN_Button.Enabled = True Then
                        Friend_Filer_Menu_DOWN_Button.PerformClick()
                    End If
            End Select
            Exit Sub
        End If

        Select Case e.KeyCode
            ' Here e.Alt is True, which converts to -1 (all bits set) in the And, so Keys.A And
            ' e.Alt equals Keys.A and each case simply matches its key.
            Case Keys.A And e.Alt
                'Open or Close Folder Menu
                Friend_Filer_Folder_Button_Clock_Proc()
            Case Keys.W And e.Alt
                Friend_Filer_Image_Button.PerformClick()
            Case Keys.F And e.Alt
                Friend_Filer_Title_Button.PerformClick()
            ' Alt+K toggles the index: open state "O" presses Close, state "T" presses Open, and
            ' any other state does nothing.
            Case Keys.K And e.Alt
                Select Case dtFolder_Control_Reqest
                    Case "O"c
                        Friend_Filer_Index_Close_Button.PerformClick()
                    Case "T"c
                        Friend_Filer_Index_Open_Button.PerformClick()
                End Select
            Case Keys.S And e.Alt
                Friend_Filer_Sort_Button.PerformClick()
            Case Keys.U And e.Alt
                If Friend_Filer_Menu_UP_Button.Enabled = True Then
                    Friend_Filer_Menu_UP_Button.PerformClick()
                End If
            Case Keys.D And e.Alt
                If Friend_Filer_Menu_DOWN_Button.Enabled = True Then
                    Friend_Filer_Menu_DOWN_Button.PerformClick()
                End If
            Case Keys.T And e.Alt
                Friend_Filer_Menu_Term_Button.PerformClick()
            Case Keys.V And e.Alt
                Friend_Filer_Menu_Button.PerformClick()
            Case Keys.H And e.Alt
                Friend_Filer_Menu_Help_Button.PerformClick()
            Case Keys.PageUp And e.Alt
                If Friend_Filer_Menu_UP_Button.Enabled = True Then
                    Friend_Filer_Menu_UP_Button.PerformClick()
                End If
            Case Keys.PageDown And e.Alt
                If Friend_Filer_Menu_DOWN_Button.Enabled = True Then
                    Friend_Filer_Menu_DOWN_Button.PerformClick()
                End If
            Case Keys.I And e.Alt
                Friend_Shortcut_Index_Proc_Start()
            ' Arrow and Enter shortcuts move within the index only while the filer mode is
            ' "Start"; otherwise they are ignored.
            Case Keys.Right And e.Alt
                '　→キーが押されたとき
                If dtFolder_Form_Filer_Mode = "Start" Then Friend_Shortcut_Index_Proc_Right()

            Case Keys.Left And e.Alt
                '　←キーが押されたとき
                If dtFolder_Form_Filer_Mode = "Start" Then Friend_Shortcut_Index_Proc_Left()

            Case Keys.Up And e.Alt
                '　↑キーが押されたとき
                If dtFolder_Form_Filer_Mode = "Start" Then Friend_Shortcut_Index_Proc_Up()

            Case Keys.Down And e.Alt
                '　↓キーが押されたとき
                If dtFolder_Form_Filer_Mode = "Start" Then Friend_Shortcut_Index_Proc_Down()

            Case Keys.Enter And e.Alt
                'エンターキーが押されたとき
                If dtFolder_Form_Filer_Mode = "Start" Then Friend_Shortcut_Index_Proc_Enter()
            ' Alt+M runs the same routine as the left-button handler.
            Case Keys.M And e.Alt

                Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        End Select

    End Sub

End Class
