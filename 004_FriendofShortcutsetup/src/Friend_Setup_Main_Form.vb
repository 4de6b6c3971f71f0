''' <summary>
''' Launches setup: on load it reads the command line, centres itself on the primary screen's
''' working area, runs the table and registry initialisation, derives the home directory and working
''' folders, and picks a mode from dcProgram_key_Status. Most of this state lives in shared dc and
''' dt variables that the load fills in before any button is pressed. Each button shrinks the form
''' out of the way, shows one modal form, and then ends the application.
''' </summary>
Public Class Friend_Setup_Main_Form
    Private Sub Friend_Setup_Main_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'System date     // システム日付を取得
        Dim date_time As Date

        date_time = DateTime.Now
        '
        Dim dPPath As String
        Dim Args As String()

        ' コマンドライン引数を取得する
        Args = System.Environment.GetCommandLineArgs()
        '
        dcProgram_Folder_Mode = "Non Error"

        Dim dWork_Area As Rectangle
        Dim Command_index As Integer
        ' The counter is not reset here, so Case 1 matches GetCommandLineArgs' first element, the
        ' executable path, only when dcCommand_Entry starts at zero.
        For Each dPPath In Args
            dcCommand_Cmmand = dPPath
            dcCommand_Entry = dcCommand_Entry + 1
            Command_index = dcCommand_Entry
            Select Case Command_index
                Case 1
                    dcCommand_Cmmand_001 = dcCommand_Cmmand
            End Select
        Next
        ' The executable's folder becomes the home directory, with no trailing separator except at
        ' a drive root.
        dcProgram_Home_Dir = IO.Path.GetDirectoryName(dcCommand_Cmmand_001)
        dWork_Area = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        dcWindows_Maximized_Height = dWork_Area.Height
        ' 最大化した状態の高さ：
        dcWindows_Max_Height = dcWindows_Maximized_Height

        dcWindows_Maximized_Width = dWork_Area.Width
        ' 最大化した状態の幅：
        dcWindows_Max_Width = dcWindows_Maximized_Width
        '
        dfMain_Form_Height = Me.Height
        dtMain_Form_Width = Me.Width
        ' Integer division centres the form in the primary working area. For example, a height of
        ' 1040 and a form height of 331 give 520 - 165 = 355 below the working area top.
        dtMain_Form_Top = dWork_Area.Top + (dcWindows_Max_Height \ 2) - (dfMain_Form_Height \ 2)
        dtMain_Form_Left = dWork_Area.Left + (dcWindows_Max_Width \ 2) - (dtMain_Form_Width \ 2)
        ' The window is positioned once here; the saved top and left are not updated by later
        ' moves.
        Me.Top = dtMain_Form_Top
        Me.Left = dtMain_Form_Left

        ' The checks below read dtOption_Home_Dir and dcProgram_key_Status, which this form does
        ' not set before these two calls.
        Call Folder_Friend_Module_Table_Sub_First_Initilaize()

        '
        Call Friend_Module_Registry_Initilaize()
        '
        ' ｵﾌﾟｼｮﾝ情報の画面オープン時のFromHOMEディレクトリと実行時のHOMEディレクトリは異なる場合、
        ' ｵﾌﾟｼｮﾝ情報の画面オープン時のFromHOMEディレクトリを設定
        '
        If dtOption_Home_Dir = "Nothing" Then
            ' Every branch leaves the option home equal to the program home: the "Nothing" marker
            ' and any differing value are both replaced, and an equal value is kept.
            dtOption_Home_Dir = dcProgram_Home_Dir
        ElseIf dtOption_Home_Dir = dcProgram_Home_Dir Then

        Else
            dtOption_Home_Dir = dcProgram_Home_Dir
        End If
        '
        dcProgram_Msg_Title = "［Friend of Shortcut］" +
            "Setup" + " " + "Version" + " " + dcProgram_Version + " " + "-" + " " + dcProgram_Revision + " " + "(" + " " +
            CStr(dcProgram_key_Version) + " " + "-" + " " + CStr(dcProgram_key_Number) + " " + ")" + " "

        ' Plain concatenation adds no separator, so each _Dir suffix must begin with one; for
        ' example, "C:\App" plus "\Proc" gives "C:\App\Proc".
        dcProgram_Proc_File_Dir = dcProgram_Home_Dir + dcProgram_Proc_Dir
        dcProgram_Image_File_Dir = dcProgram_Home_Dir + dcProgram_Image_Dir
        dcProgram_Temp_File_Dir = dcProgram_Home_Dir + dcProgram_Temp_Dir
        dcProgram_BackUp_File_Dir = dcProgram_Home_Dir + dcProgram_BackUp_Dir
        dcProgram_Watcher_File_Dir = dcProgram_Home_Dir + dcProgram_Watcher_Dir
        dcProgram_History_File_Dir = dcProgram_Home_Dir + dcProgram_History_Dir
        ' Each folder is created only when missing, so a second run leaves existing contents
        ' alone.
        If System.IO.Directory.Exists(dcProgram_Proc_File_Dir) = False Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_Proc_File_Dir)
        End If
        If System.IO.Directory.Exists(dcProgram_Image_File_Dir) = False Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_Image_File_Dir)
        End If
        If System.IO.Directory.Exists(dcProgram_Temp_File_Dir) = False Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_Temp_File_Dir)
        End If
        If System.IO.Directory.Exists(dcProgram_BackUp_File_Dir) = False Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_BackUp_File_Dir)
        End If
        If System.IO.Directory.Exists(dcProgram_Watcher_File_Dir) = False Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_Watcher_File_Dir)
        End If
        If System.IO.Directory.Exists(dcProgram_History_File_Dir) = False Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_History_File_Dir)
        End If
        '
        dtMain_Form_Mode = "INIT"
        dcProgram_Debag_Mode = 0
        dtOption_Select_110 = 0

        ' Application.Exit only asks the message loop to close, so an unknown status still lets
        ' the lines below run.
        Select Case dcProgram_key_Status
            Case "SETUP END"
                dtMain_Form_Mode = "SETUP END"

            Case "SETUP"
                dtMain_Form_Mode = "SETUP"

            Case Else
                Application.Exit()

        End Select
        '
        '
        Dim dtTimeNow As Date = Now()
        Dim dcAppRunTime As String = Format(Now(), "yyyyMMdd")
        '
        Friend_Main_Version_Label.Text = dcProgram_Msg_Title
        Friend_Main_Copyright_Label.Text = dcProgram_Copyright + "  " + dcProgram_Mail
        '
        dtOption_Select_44 = dcWindows_Max_Height
        dtOption_Select_45 = dcWindows_Max_Width
        ' Whichever mode the status chose, the load ends with the mode set to OPEN.
        dtMain_Form_Mode = "OPEN"
    End Sub
    '-----------------------------------------------------------------------
    ' Install Button Click
    '-----------------------------------------------------------------------
    Private Sub Friend_Install_Button_Click(sender As Object, e As EventArgs) Handles Friend_Install_Button.Click
        ' The form is shrunk to 10 by 10 at the screen origin rather than hidden while the modal
        ' forms are shown.
        Me.Width = 10
        Me.Height = 10
        Me.Top = 0
        Me.Left = 0
        Friend_SetUp_Form.ShowDialog()
        Select Case dcProgram_key_Status
            ' The status is read again after the setup dialog closes, and only these two values
            ' open the shortcut menu form.
            Case "承認", "試用"
                Friend_Menu_Shortcut_Form.ShowDialog()
            Case Else
        End Select

        ' The application ends once the dialogs return, whatever their outcome.
        Application.Exit()
    End Sub

    '-----------------------------------------------------------------------
    ' Uninstall Button Click
    '-----------------------------------------------------------------------
    Private Sub Friend_Un_Install_Button_Click(sender As Object, e As EventArgs) Handles Friend_Un_Install_Button.Click
        Me.Width = 10
        Me.Height = 10
        Me.Top = 0
        Me.Left = 0
        ' The application ends as soon as this dialog closes, with no check on what it did.
        Friend_End_Contract_Form.ShowDialog()
        Application.Exit()
    End Sub

    '-----------------------------------------------------------------------
    ' Cancel Button Click
    '-----------------------------------------------------------------------
    Private Sub Friend_Cancel_Button_Click(sender As Object, e As EventArgs) Handles Friend_Cancel_Button.Click
        ' Cancel ends the application without changing anything that the load set up.
        Application.Exit()
    End Sub
End Class
