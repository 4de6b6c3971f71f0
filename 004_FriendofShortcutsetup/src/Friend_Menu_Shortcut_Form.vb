' Manages per-user Windows Explorer context-menu entries under HKEY_CURRENT_USER that launch the
' program's executables. Loading the form first deletes each of the six entries it knows about, so
' the menu starts empty. The setup button then recreates only the entries whose check boxes are
' ticked, and cancel closes the form with them still removed. Each entry's key path and command
' line are built in shared module-level variables that every block fully overwrites before use, so
' no block depends on another's leftovers. The desktop-background check box controls two entries:
' one starts an executable with no arguments, and one starts the filer with arguments.
Imports Microsoft.Win32
Public Class Friend_Menu_Shortcut_Form
    ''' <summary>
    ''' Each block below joins a parent key with an entry key and deletes that whole subtree,
    ''' including the command subkey that setup writes beneath it.
    ''' </summary>
    Private Sub Friend_Menu_Shortcut_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Setup_Vergion_Label.Text = dcProgram_Msg_Title
        Setup_Copyright_Label.Text = dcProgram_Copyright & "  " & dcProgram_Mail

        dcProgram_Reg_Shell = dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Command
        ' OpenSubKey returns Nothing when the key is absent. The check is needed because
        ' DeleteSubKeyTree with only a name throws when the subkey does not exist, so a first run
        ' with no entries would otherwise fail here.
        Dim hOpenKey As RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        If hOpenKey IsNot Nothing Then
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            hOpenKey.Close()
        End If

        ' The same pattern follows for the filer entry on the desktop background, then for the
        ' Directory, Drive, exefile and lnkfile entries in turn.
        dcProgram_Reg_Shell = dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Filer_Command
        hOpenKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        If hOpenKey IsNot Nothing Then
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            hOpenKey.Close()
        End If

        dcProgram_Reg_Shell = dcProgram_Reg_Directory & dcProgram_Reg_Key_Filer_Command
        hOpenKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        If hOpenKey IsNot Nothing Then
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            hOpenKey.Close()
        End If

        dcProgram_Reg_Shell = dcProgram_Reg_Drive & dcProgram_Reg_Key_Filer_Command
        hOpenKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        If hOpenKey IsNot Nothing Then
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            hOpenKey.Close()
        End If

        dcProgram_Reg_Shell = dcProgram_Reg_exefile & dcProgram_Reg_Key_Filer_Command
        hOpenKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        If hOpenKey IsNot Nothing Then
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            hOpenKey.Close()
        End If

        dcProgram_Reg_Shell = dcProgram_Reg_lnkfile & dcProgram_Reg_Key_Filer_Command
        hOpenKey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        If hOpenKey IsNot Nothing Then
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            hOpenKey.Close()
        End If

    End Sub

    ''' <summary>
    ''' Writes one command subkey per ticked option and sets its default value to a quoted command
    ''' line. Options left unticked keep the state Load gave them, which is deleted.
    ''' </summary>
    Private Sub Friend_Menu_Shortcut_Setup_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Shortcut_Setup_Button.Click
        If Friend_Shortcut_DesktopBackground_CheckBox.Checked Then

            ' The sub-command key is appended to the entry path, so the value is written one level
            ' below the key that Load deletes.
            dcProgram_Reg_Shell = dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Command & dcProgram_Reg_Key_Sub_Command
            ' CreateSubKey opens the key when it already exists, so this returns a writable key
            ' whether or not the key was there before.
            Dim hOpenKey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(dcProgram_Reg_Shell)

            ' The path is wrapped in quotes so that a home directory containing spaces stays one
            ' argument. This entry passes no arguments at all, so the item that was clicked is not
            ' handed to the program.
            dcProgram_Reg_Shortcut = dcProgram_Home_Dir & dcProgram_Reg_Exe_Shortcut
            dcProgram_Reg_Command = ControlChars.Quote
            dcProgram_Reg_Command &= dcProgram_Reg_Shortcut
            dcProgram_Reg_Command &= ControlChars.Quote

            ' An empty value name writes the key's default value, which the shell reads as the
            ' command to run.
            hOpenKey.SetValue("", dcProgram_Reg_Command)
            hOpenKey.Close()
        End If

        ' This block tests the same check box as the previous one, so ticking desktop background
        ' always writes both entries.
        If Friend_Shortcut_DesktopBackground_CheckBox.Checked Then

            dcProgram_Reg_Shell = dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Filer_Command & dcProgram_Reg_Key_Sub_Command
            Dim hOpenKey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(dcProgram_Reg_Shell)

            dcProgram_Reg_Shortcut = dcProgram_Home_Dir & dcProgram_Reg_Filer_Shrtcut
            dcProgram_Reg_Command = ControlChars.Quote
            dcProgram_Reg_Command &= dcProgram_Reg_Shortcut
            dcProgram_Reg_Command &= ControlChars.Quote

            ' Appends the quoted shell placeholder %V, which the shell replaces with the target
            ' path, and then a quoted literal naming the entry type as a second argument. For
            ' example, a filer path of C:\App\F.exe yields "C:\App\F.exe" "%V" "Desktop".
            dcProgram_Reg_Command &= " "
            dcProgram_Reg_Command &= ControlChars.Quote
            dcProgram_Reg_Command &= "%V"
            dcProgram_Reg_Command &= ControlChars.Quote

            dcProgram_Reg_Command &= " "
            dcProgram_Reg_Command &= ControlChars.Quote
            dcProgram_Reg_Command &= "Desktop"
            dcProgram_Reg_Command &= ControlChars.Quote

            hOpenKey.SetValue("", dcProgram_Reg_Command)
            hOpenKey.Close()
        End If

        ' The folder entry uses the same three-part format, with Directory as the last argument.
        If Friend_Shortcut_Directory_CheckBox.Checked Then

            dcProgram_Reg_Shell = dcProgram_Reg_Directory & dcProgram_Reg_Key_Filer_Command & dcProgram_Reg_Key_Sub_Command
            Dim hOpenKey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(dcProgram_Reg_Shell)

            dcProgram_Reg_Shortcut = dcProgram_Home_Dir & dcProgram_Reg_Filer_Shrtcut
            dcProgram_Reg_Command = ControlChars.Quote
            dcProgram_Reg_Command &= dcProgram_Reg_Shortcut
            dcProgram_Reg_Command &= ControlChars.Quote

            dcProgram_Reg_Command &= " "
            dcProgram_Reg_Command &= ControlChars.Quote
            dcProgram_Reg_Command &= "%V"
            dcProgram_Reg_Command &= ControlChars.Quote

            dcProgram_Reg_Command &= " "
            dcProgram_Reg_Command &= ControlChars.Quote
            dcProgram_Reg_Command &= "Directory"
            dcProgram_Reg_Command &= ControlChars.Quote

            hOpenKey.SetValue("", dcProgram_Reg_Command)
            hOpenKey.Close()
        End If

        ' The drive entry differs in its middle argument, as shown below.
        If Friend_Shortcut_Drive_CheckBox.Checked Then

            dcProgram_Reg_Shell = dcProgram_Reg_Drive & dcProgram_Reg_Key_Filer_Command & dcProgram_Reg_Key_Sub_Command
            Dim hOpenKey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(dcProgram_Reg_Shell)

            dcProgram_Reg_Shortcut = dcProgram_Home_Dir & dcProgram_Reg_Filer_Shrtcut
            dcProgram_Reg_Command = ControlChars.Quote
            dcProgram_Reg_Command &= dcProgram_Reg_Shortcut
            dcProgram_Reg_Command &= ControlChars.Quote

            dcProgram_Reg_Command &= " "
            dcProgram_Reg_Command &= ControlChars.Quote
            ' Unlike the other entries, this one places the text Root directly after %V inside the
            ' same quotes.
            dcProgram_Reg_Command &= "%VRoot"
            dcProgram_Reg_Command &= ControlChars.Quote

            dcProgram_Reg_Command &= " "
            dcProgram_Reg_Command &= ControlChars.Quote
            dcProgram_Reg_Command &= "Drive"
            dcProgram_Reg_Command &= ControlChars.Quote


            hOpenKey.SetValue("", dcProgram_Reg_Command)
            hOpenKey.Close()
        End If

        ' The exefile entry follows the same format, with exefile as the last argument.
        If Friend_Shortcut_exefile_CheckBox.Checked Then

            dcProgram_Reg_Shell = dcProgram_Reg_exefile & dcProgram_Reg_Key_Filer_Command & dcProgram_Reg_Key_Sub_Command
            Dim hOpenKey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(dcProgram_Reg_Shell)

            dcProgram_Reg_Shortcut = dcProgram_Home_Dir & dcProgram_Reg_Filer_Shrtcut
            dcProgram_Reg_Command = ControlChars.Quote
            dcProgram_Reg_Command &= dcProgram_Reg_Shortcut
            dcProgram_Reg_Command &= ControlChars.Quote

            dcProgram_Reg_Command &= " "
            dcProgram_Reg_Command &= ControlChars.Quote
            dcProgram_Reg_Command &= "%V"
            dcProgram_Reg_Command &= ControlChars.Quote

            dcProgram_Reg_Command &= " "
            dcProgram_Reg_Command &= ControlChars.Quote
            dcProgram_Reg_Command &= "exefile"
            dcProgram_Reg_Command &= ControlChars.Quote

            hOpenKey.SetValue("", dcProgram_Reg_Command)
            hOpenKey.Close()
        End If

        ' The lnkfile entry follows the same format, with lnkfile as the last argument.
        If Friend_Shortcut_Linkfile_CheckBox.Checked Then

            dcProgram_Reg_Shell = dcProgram_Reg_lnkfile & dcProgram_Reg_Key_Filer_Command & dcProgram_Reg_Key_Sub_Command
            Dim hOpenKey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(dcProgram_Reg_Shell)

            dcProgram_Reg_Shortcut = dcProgram_Home_Dir & dcProgram_Reg_Filer_Shrtcut
            dcProgram_Reg_Command = ControlChars.Quote
            dcProgram_Reg_Command &= dcProgram_Reg_Shortcut
            dcProgram_Reg_Command &= ControlChars.Quote

            dcProgram_Reg_Command &= " "
            dcProgram_Reg_Command &= ControlChars.Quote
            dcProgram_Reg_Command &= "%V"
            dcProgram_Reg_Command &= ControlChars.Quote

            dcProgram_Reg_Command &= " "
            dcProgram_Reg_Command &= ControlChars.Quote
            dcProgram_Reg_Command &= "lnkfile"
            dcProgram_Reg_Command &= ControlChars.Quote

            hOpenKey.SetValue("", dcProgram_Reg_Command)
            hOpenKey.Close()
        End If

        ' This point is reached only after every ticked entry has been written. A registry
        ' exception in any block above leaves the handler before the form closes.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Cancel writes nothing, so the entries that Load removed stay removed.
    ''' </summary>
    Private Sub Friend_Menu_Shortcut_Cancel_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Shortcut_Cancel_Button.Click
        Me.Close()
        Me.Dispose()

    End Sub
End Class
