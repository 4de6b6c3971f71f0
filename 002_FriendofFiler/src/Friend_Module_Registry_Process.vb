' Loads and stores the program's settings under HKEY_CURRENT_USER, split into a version section
' and three per-version sections for options, folders and cooperation data.
' Friend_Module_Registry_Initilaize must run first: it builds the four subkey paths that every
' other routine opens, reads the version section, and reads the options only when the stored
' version, revision and key values match the running program, then sets dcProgram_key_Status to
' "SETUP", "SETUP END" or "LICENSE". The Input routines copy registry values into shared
' variables, falling back to fixed defaults for absent values. The Save routines write those
' variables back, creating the subkey when it does not exist. No routine takes parameters or
' returns a value, so all data and outcomes pass through shared variables and string mode fields
' such as dcProgram_Reg_Mode.
Option Explicit On
Option Strict On
''' <summary>
''' None of the routines here catch exceptions, so a registry access that fails or a stored value
''' that cannot be converted by CShort, CInt or CChar propagates to whoever called the routine.
''' </summary>
Module Friend_Module_Registry_Process
    ''' <summary>
    ''' Builds the subkey paths, reads the version section and decides the start-up status without
    ''' writing anything to the registry. There are three outcomes: no version section gives
    ''' "SETUP", a matching section with both option flags 00 and 59 equal to 1 gives "SETUP END",
    ''' and any other matching section gives "LICENSE". A section whose version, revision or key
    ''' values differ gives "SETUP" with mode "VERSION". Callers must run this before any other
    ''' routine here, because the others open keys through the path variables it fills.
    ''' </summary>
    Public Sub Friend_Module_Registry_Initilaize()
        Dim drDateSetup As Date
        ' Captured once so the setup date assigned below comes from a single clock reading.
        drDateSetup = Date.Now '### 初期設定年月日 ###
        ' All paths are relative to HKEY_CURRENT_USER and start with dcProgram_Reg_Key. The
        ' version section path has no version or revision in it, so the same subkey is found by
        ' every build of the program.
        drProgram_Version_OpenSubKey = dcProgram_Reg_Key & "\" & "Friend_of_Shortcut" & "\" & "Version_Section" '設定情報のセクション指定
        ' The option, folder and cooperation paths embed dcProgram_Version and dcProgram_Revision
        ' directly after "Friend_of_Shortcut_", so each version and revision pair reads and writes
        ' its own set of subkeys. For example, a version "2" with revision "3" would use a subkey
        ' ending in "Friend_of_Shortcut_23\Option_Section".
        drProgram_Option_OpenSubKey = dcProgram_Reg_Key & "\" & "Friend_of_Shortcut_" & dcProgram_Version & dcProgram_Revision & "\" & "Option_Section" '設定情報のセクション指定
        drProgram_Folder_OpenSubKey = dcProgram_Reg_Key & "\" & "Friend_of_Shortcut_" & dcProgram_Version & dcProgram_Revision & "\" & "Folder_Section" '設定情報のセクション指定
        drProgram_Cooperation_OpenSubKey = dcProgram_Reg_Key & "\" & "Friend_of_Shortcut_" & dcProgram_Version & dcProgram_Revision & "\" & "Cooperation_Section" '設定情報のセクション指定
        '##### レジストリデータの読み込み #####
        Friend_Module_Registry_Sub_Version_Input() 'バージョン情報
        ' The upper-case "NOTHING" is set only by Friend_Module_Registry_Sub_Version_Input when
        ' the version subkey cannot be opened, which is the first-run case.
        If dcProgram_Reg_Mode = "NOTHING" Then '550
            dcProgram_key_Status = "SETUP"
            ' The date is formatted as eight digits, year then month then day, and is only kept in
            ' memory here. It reaches the registry when Friend_Module_Registry_Sub_Version_Save is
            ' called.
            dcProgram_Reg_Setup_Date = drDateSetup.ToString("yyyyMMdd")
        Else
            ' All four comparisons must hold. Version and revision come from the registry but
            ' default to the program's own values, so a missing entry counts as a match. Key
            ' version and number default to the variables' previous contents. A mismatch in any
            ' one of them sends control to the "VERSION" branch and the option section is not
            ' read.
            If dcProgram_Version = dcProgram_Reg_Version And dcProgram_Revision = dcProgram_Reg_Revision And dcProgram_key_Version = dcProgram_Reg_Key_Version And dcProgram_key_Number = dcProgram_Reg_Key_Number Then
                ' This call also overwrites dcProgram_Reg_Mode with "" or "Nothing". If the option
                ' subkey is absent, the option variables keep whatever they held before, and the
                ' test below runs on those values.
                Friend_Module_Registry_Sub_Registry_Input() 'オプション
                ' Both flags must equal 1. For example, 00 = 1 with 59 = 0 falls to "LICENSE". In
                ' the "SETUP END" branch dcProgram_Reg_Mode keeps the "" or "Nothing" left by the
                ' option read.
                If dtOption_Select_00 = 1 And dtOption_Select_59 = 1 Then
                    dcProgram_key_Status = "SETUP END"
                Else
                    ' Mode and status are both set to "LICENSE" so later code can test either
                    ' field.
                    dcProgram_Reg_Mode = "LICENSE"
                    dcProgram_key_Status = "LICENSE"
                End If
            Else
                ' Stored values from another version or key are treated as a fresh setup, and
                ' dcProgram_Reg_Mode "VERSION" records why.
                dcProgram_key_Status = "SETUP"
                dcProgram_Reg_Mode = "VERSION"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the version section into the dcProgram_Reg_ variables. The mode is cleared first so a
    ''' "NOTHING" left over from an earlier call cannot survive a successful open. When the subkey
    ''' is absent, the mode becomes "NOTHING" and every variable keeps its previous value.
    ''' </summary>
    Public Sub Friend_Module_Registry_Sub_Version_Input()
        Dim drMyRegistry As Microsoft.Win32.RegistryKey 'フォームパスのインスタンス

        ' Opened with write access although this routine only reads from it.
        drMyRegistry = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Version_OpenSubKey, True) 'セクションの指定と値の書き込み
        dcProgram_Reg_Mode = ""
        If drMyRegistry Is Nothing Then '550
            dcProgram_Reg_Mode = "NOTHING"
        Else '550
            ' Each fallback is the variable's current value, so an entry missing from an existing
            ' subkey leaves that variable unchanged. CShort must be able to convert the stored
            ' value, otherwise an exception is raised.
            dcProgram_Reg_Key_Version = CShort(drMyRegistry.GetValue("dcProgram_Reg_Key_Version", dcProgram_Reg_Key_Version))
            dcProgram_Reg_Key_Number = CShort(drMyRegistry.GetValue("dcProgram_Reg_Key_Number", dcProgram_Reg_Key_Number))
            ' Version and revision fall back to the running program's own values rather than to
            ' the previous Reg_ values, which is what lets a partly filled section pass the
            ' comparison in Friend_Module_Registry_Initilaize.
            dcProgram_Reg_Version = CStr(drMyRegistry.GetValue("dcProgram_Reg_Version", dcProgram_Version))
            dcProgram_Reg_Revision = CStr(drMyRegistry.GetValue("dcProgram_Reg_Revision", dcProgram_Revision))
            ' CChar keeps a single character of the stored text, matching the single Char that
            ' Friend_Module_Registry_Sub_Version_Save writes.
            dcProgram_Reg_Master = CChar(drMyRegistry.GetValue("dcProgram_Reg_Master", dcProgram_Reg_Master))
            dcProgram_Reg_Master_Key = CStr(drMyRegistry.GetValue("dcProgram_Reg_Master_Key", dcProgram_Reg_Master_Key))
            dcProgram_Reg_Setup_Date = CStr(drMyRegistry.GetValue("dcProgram_Reg_Setup_Date", dcProgram_Reg_Setup_Date))
            ' Close is reached only in the branch where the key was opened, since there is nothing
            ' to close when OpenSubKey returned Nothing.
            drMyRegistry.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes the version section, opening it for writing or creating it if absent. The version and
    ''' revision are taken from the running program, but the key version, key number, master fields
    ''' and setup date come from the dcProgram_Reg_ variables. So for the next
    ''' Friend_Module_Registry_Initilaize to find a match, callers must first make the Reg_ key
    ''' values equal to the program's key values.
    ''' </summary>
    Public Sub Friend_Module_Registry_Sub_Version_Save()
        Dim drMyRegistry As Microsoft.Win32.RegistryKey 'フォームパスのインスタンス

        drMyRegistry = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Version_OpenSubKey, True) 'セクションの指定と値の書き込み
        If drMyRegistry Is Nothing Then '550
            ' CreateSubKey also creates any missing parent keys along the path and returns the key
            ' opened for writing.
            drMyRegistry = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Version_OpenSubKey)
        End If
        ' The program name is written here but is not read back by any routine in this module.
        drMyRegistry.SetValue("dcProgram_Name", dcProgram_Name)
        drMyRegistry.SetValue("dcProgram_Reg_Key_Version", dcProgram_Reg_Key_Version)
        drMyRegistry.SetValue("dcProgram_Reg_Key_Number", dcProgram_Reg_Key_Number)
        ' Stores the running program's values under the Reg_ names, so after a save the version
        ' and revision part of the start-up comparison succeeds.
        drMyRegistry.SetValue("dcProgram_Reg_Version", dcProgram_Version)
        drMyRegistry.SetValue("dcProgram_Reg_Revision", dcProgram_Revision)
        ' SetValue stores values that are not 32-bit integers, such as this Char and the Short key
        ' fields above, as text, and the CChar and CShort calls in
        ' Friend_Module_Registry_Sub_Version_Input convert that text back.
        drMyRegistry.SetValue("dcProgram_Reg_Master", dcProgram_Reg_Master)
        drMyRegistry.SetValue("dcProgram_Reg_Master_Key", dcProgram_Reg_Master_Key)
        drMyRegistry.SetValue("dcProgram_Reg_Setup_Date", dcProgram_Reg_Setup_Date)
        drMyRegistry.Close()
    End Sub
    ''' <summary>
    ''' Reads the three folder strings from the per-version folder section, opened read-only.
    ''' dcProgram_Folder_Mode reports "Non Error" when the subkey exists and "Nothing" when it had
    ''' to be created. A missing individual value becomes the literal text "Nothing", not a null
    ''' reference.
    ''' </summary>
    Public Sub Friend_Module_Registry_Sub_Folder_Input()
        Dim drMyRegistry As Microsoft.Win32.RegistryKey 'フォームパスのインスタンス

        drMyRegistry = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Folder_OpenSubKey, False) 'セクションの指定と値の書き込み
        ' The mode is reset on every call so a previous "Nothing" does not linger.
        dcProgram_Folder_Mode = "Non Error"
        If drMyRegistry Is Nothing Then '550
            dcProgram_Folder_Mode = "Nothing"
            ' On first use the section is created and filled from the current in-memory folder
            ' variables. Those variables are not reset here, so whatever they already hold is what
            ' gets stored.
            Friend_Module_Registry_Sub_Folder_Save()
        Else '550
            dtOption_Folder_01 = CStr(drMyRegistry.GetValue("dtOption_Folder_01", "Nothing"))
            dtOption_Folder_02 = CStr(drMyRegistry.GetValue("dtOption_Folder_02", "Nothing"))
            dtOption_Folder_03 = CStr(drMyRegistry.GetValue("dtOption_Folder_03", "Nothing"))
            drMyRegistry.Close()
        End If
    End Sub
    ''' <summary>
    ''' Reads the cooperation section, opened read-only, into the mode character, the entry count
    ''' and twenty data slots. dcProgram_Cooperation_Mode reports "Non Error" or "Nothing" in the
    ''' same way as the folder read. The fallbacks 'N', 0 and the text "Nothing" are the same values
    ''' that Friend_Module_Registry_Sub_Cooperation_Initilaize writes.
    ''' </summary>
    Public Sub Friend_Module_Registry_Sub_Cooperation_Input()
        Dim drMyRegistry As Microsoft.Win32.RegistryKey 'フォームパスのインスタンス

        drMyRegistry = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Cooperation_OpenSubKey, False) 'セクションの指定と値の書き込み
        dcProgram_Cooperation_Mode = "Non Error"
        If drMyRegistry Is Nothing Then '550
            dcProgram_Cooperation_Mode = "Nothing"
            ' The new section is seeded from the current variables rather than from the defaults.
            ' Callers that need a clean section call
            ' Friend_Module_Registry_Sub_Cooperation_Initilaize instead.
            Friend_Module_Registry_Sub_Cooperation_Save()
        Else '550
            ' CChar keeps one character of the stored text, and "N" is the fallback when the value
            ' is missing.
            drCooperation_Mode = CChar(drMyRegistry.GetValue("drCooperation_Mode", "N"))
            ' The entry count is stored as text by the save routines, because a Short is not a
            ' 32-bit integer. CShort parses it back, so a non-numeric value raises an exception
            ' here.
            drCooperation_Entry = CShort(drMyRegistry.GetValue("drCooperation_Entry", 0))
            ' Each slot falls back independently, so a section holding only some slots still
            ' yields twenty usable strings.
            drCooperation_Data_01 = CStr(drMyRegistry.GetValue("drCooperation_Data_01", "Nothing"))
            drCooperation_Data_02 = CStr(drMyRegistry.GetValue("drCooperation_Data_02", "Nothing"))
            drCooperation_Data_03 = CStr(drMyRegistry.GetValue("drCooperation_Data_03", "Nothing"))
            drCooperation_Data_04 = CStr(drMyRegistry.GetValue("drCooperation_Data_04", "Nothing"))
            drCooperation_Data_05 = CStr(drMyRegistry.GetValue("drCooperation_Data_05", "Nothing"))
            drCooperation_Data_06 = CStr(drMyRegistry.GetValue("drCooperation_Data_06", "Nothing"))
            drCooperation_Data_07 = CStr(drMyRegistry.GetValue("drCooperation_Data_07", "Nothing"))
            drCooperation_Data_08 = CStr(drMyRegistry.GetValue("drCooperation_Data_08", "Nothing"))
            drCooperation_Data_09 = CStr(drMyRegistry.GetValue("drCooperation_Data_09", "Nothing"))
            drCooperation_Data_10 = CStr(drMyRegistry.GetValue("drCooperation_Data_10", "Nothing"))
            drCooperation_Data_11 = CStr(drMyRegistry.GetValue("drCooperation_Data_11", "Nothing"))
            drCooperation_Data_12 = CStr(drMyRegistry.GetValue("drCooperation_Data_12", "Nothing"))
            drCooperation_Data_13 = CStr(drMyRegistry.GetValue("drCooperation_Data_13", "Nothing"))
            drCooperation_Data_14 = CStr(drMyRegistry.GetValue("drCooperation_Data_14", "Nothing"))
            drCooperation_Data_15 = CStr(drMyRegistry.GetValue("drCooperation_Data_15", "Nothing"))
            drCooperation_Data_16 = CStr(drMyRegistry.GetValue("drCooperation_Data_16", "Nothing"))
            drCooperation_Data_17 = CStr(drMyRegistry.GetValue("drCooperation_Data_17", "Nothing"))
            drCooperation_Data_18 = CStr(drMyRegistry.GetValue("drCooperation_Data_18", "Nothing"))
            drCooperation_Data_19 = CStr(drMyRegistry.GetValue("drCooperation_Data_19", "Nothing"))
            drCooperation_Data_20 = CStr(drMyRegistry.GetValue("drCooperation_Data_20", "Nothing"))
            drMyRegistry.Close()
        End If
    End Sub
    ''' <summary>
    ''' Resets the cooperation state to its defaults both in memory and in the registry, opening the
    ''' section for writing or creating it. All twenty-two variables are assigned before any value
    ''' is written, so memory and registry end up identical. A later
    ''' Friend_Module_Registry_Sub_Cooperation_Input then returns exactly these defaults.
    ''' </summary>
    Public Sub Friend_Module_Registry_Sub_Cooperation_Initilaize()
        Dim drMyRegistry As Microsoft.Win32.RegistryKey 'フォームパスのインスタンス

        drMyRegistry = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Cooperation_OpenSubKey, True) 'セクションの指定と値の書き込み
        If drMyRegistry Is Nothing Then '550
            drMyRegistry = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Cooperation_OpenSubKey)
        End If
        ' 'N' matches the fallback used when the mode value is missing on read.
        drCooperation_Mode = "N"c
        ' Zero entries, the same fallback the read routine uses for a missing count.
        drCooperation_Entry = CShort(0)
        ' The slot is cleared to the literal text "Nothing", the same placeholder the read routine
        ' returns for an absent slot. CStr of a string literal leaves it unchanged.
        drCooperation_Data_01 = CStr("Nothing")
        drCooperation_Data_02 = CStr("Nothing")
        drCooperation_Data_03 = CStr("Nothing")
        drCooperation_Data_04 = CStr("Nothing")
        drCooperation_Data_05 = CStr("Nothing")
        drCooperation_Data_06 = CStr("Nothing")
        drCooperation_Data_07 = CStr("Nothing")
        drCooperation_Data_08 = CStr("Nothing")
        drCooperation_Data_09 = CStr("Nothing")
        drCooperation_Data_10 = CStr("Nothing")
        drCooperation_Data_11 = CStr("Nothing")
        drCooperation_Data_12 = CStr("Nothing")
        drCooperation_Data_13 = CStr("Nothing")
        drCooperation_Data_14 = CStr("Nothing")
        drCooperation_Data_15 = CStr("Nothing")
        drCooperation_Data_16 = CStr("Nothing")
        drCooperation_Data_17 = CStr("Nothing")
        drCooperation_Data_18 = CStr("Nothing")
        drCooperation_Data_19 = CStr("Nothing")
        drCooperation_Data_20 = CStr("Nothing")
        ' The writes repeat Friend_Module_Registry_Sub_Cooperation_Save value for value, so the
        ' two routines must be kept in step whenever a slot is added or renamed.
        drMyRegistry.SetValue("drCooperation_Mode", drCooperation_Mode)
        drMyRegistry.SetValue("drCooperation_Entry", drCooperation_Entry)
        drMyRegistry.SetValue("drCooperation_Data_01", drCooperation_Data_01)
        drMyRegistry.SetValue("drCooperation_Data_02", drCooperation_Data_02)
        drMyRegistry.SetValue("drCooperation_Data_03", drCooperation_Data_03)
        drMyRegistry.SetValue("drCooperation_Data_04", drCooperation_Data_04)
        drMyRegistry.SetValue("drCooperation_Data_05", drCooperation_Data_05)
        drMyRegistry.SetValue("drCooperation_Data_06", drCooperation_Data_06)
        drMyRegistry.SetValue("drCooperation_Data_07", drCooperation_Data_07)
        drMyRegistry.SetValue("drCooperation_Data_08", drCooperation_Data_08)
        drMyRegistry.SetValue("drCooperation_Data_09", drCooperation_Data_09)
        drMyRegistry.SetValue("drCooperation_Data_10", drCooperation_Data_10)
        drMyRegistry.SetValue("drCooperation_Data_11", drCooperation_Data_11)
        drMyRegistry.SetValue("drCooperation_Data_12", drCooperation_Data_12)
        drMyRegistry.SetValue("drCooperation_Data_13", drCooperation_Data_13)
        drMyRegistry.SetValue("drCooperation_Data_14", drCooperation_Data_14)
        drMyRegistry.SetValue("drCooperation_Data_15", drCooperation_Data_15)
        drMyRegistry.SetValue("drCooperation_Data_16", drCooperation_Data_16)
        drMyRegistry.SetValue("drCooperation_Data_17", drCooperation_Data_17)
        drMyRegistry.SetValue("drCooperation_Data_18", drCooperation_Data_18)
        drMyRegistry.SetValue("drCooperation_Data_19", drCooperation_Data_19)
        drMyRegistry.SetValue("drCooperation_Data_20", drCooperation_Data_20)
        drMyRegistry.Close()
    End Sub
    ''' <summary>
    ''' Reads the per-version option section, opened read-only. It loads the home folder, the flags
    ''' dtOption_Select_00 to 61, two date strings, the settings named Non_Use, and sixteen colour
    ''' groups. It then rebuilds the sixteen Color values from their stored components, and finally
    ''' lets dtOption_Select_01 replace the form colour with a preset. dcProgram_Reg_Mode is
    ''' cleared, and becomes "Nothing" when the subkey is absent.
    ''' </summary>
    Public Sub Friend_Module_Registry_Sub_Registry_Input()
        Dim drMyRegistry As Microsoft.Win32.RegistryKey 'フォームパスのインスタンス

        drMyRegistry = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Option_OpenSubKey, False) 'セクションの指定と値の書き込み
        dcProgram_Reg_Mode = ""
        If drMyRegistry Is Nothing Then '550
            ' With no subkey, no variable is loaded. The Color rebuilding after this block still
            ' runs, using whatever the component variables already hold.
            dcProgram_Reg_Mode = "Nothing"
        Else '550
            dtOption_Home_Dir = CStr(drMyRegistry.GetValue("dtOption_Home_Dir", "Nothing"))
            ' Flags 00 and 59 are the two that Friend_Module_Registry_Initilaize tests for the
            ' value 1. Each flag defaults to 0 when missing.
            dtOption_Select_00 = CInt(drMyRegistry.GetValue("dtOption_Select_00", 0))
            dtOption_Select_01 = CInt(drMyRegistry.GetValue("dtOption_Select_01", 0))
            dtOption_Select_02 = CInt(drMyRegistry.GetValue("dtOption_Select_02", 0))
            dtOption_Select_03 = CInt(drMyRegistry.GetValue("dtOption_Select_03", 0))
            dtOption_Select_04 = CInt(drMyRegistry.GetValue("dtOption_Select_04", 0))
            dtOption_Select_05 = CInt(drMyRegistry.GetValue("dtOption_Select_05", 0))
            dtOption_Select_06 = CInt(drMyRegistry.GetValue("dtOption_Select_06", 0))
            dtOption_Select_07 = CInt(drMyRegistry.GetValue("dtOption_Select_07", 0))
            dtOption_Select_08 = CInt(drMyRegistry.GetValue("dtOption_Select_08", 0))
            dtOption_Select_09 = CInt(drMyRegistry.GetValue("dtOption_Select_09", 0))
            dtOption_Select_10 = CInt(drMyRegistry.GetValue("dtOption_Select_10", 0))
            dtOption_Select_11 = CInt(drMyRegistry.GetValue("dtOption_Select_11", 0))
            dtOption_Select_12 = CInt(drMyRegistry.GetValue("dtOption_Select_12", 0))
            dtOption_Select_13 = CInt(drMyRegistry.GetValue("dtOption_Select_13", 0))
            dtOption_Select_14 = CInt(drMyRegistry.GetValue("dtOption_Select_14", 0))
            dtOption_Select_15 = CInt(drMyRegistry.GetValue("dtOption_Select_15", 0))
            dtOption_Select_16 = CInt(drMyRegistry.GetValue("dtOption_Select_16", 0))
            dtOption_Select_17 = CInt(drMyRegistry.GetValue("dtOption_Select_17", 0))
            dtOption_Select_18 = CInt(drMyRegistry.GetValue("dtOption_Select_18", 0))
            dtOption_Select_19 = CInt(drMyRegistry.GetValue("dtOption_Select_19", 0))
            dtOption_Select_20 = CInt(drMyRegistry.GetValue("dtOption_Select_20", 0))
            dtOption_Select_21 = CInt(drMyRegistry.GetValue("dtOption_Select_21", 0))
            dtOption_Select_22 = CInt(drMyRegistry.GetValue("dtOption_Select_22", 0))
            dtOption_Select_23 = CInt(drMyRegistry.GetValue("dtOption_Select_23", 0))
            dtOption_Select_24 = CInt(drMyRegistry.GetValue("dtOption_Select_24", 0))
            dtOption_Select_25 = CInt(drMyRegistry.GetValue("dtOption_Select_25", 0))
            dtOption_Select_26 = CInt(drMyRegistry.GetValue("dtOption_Select_26", 0))
            dtOption_Select_27 = CInt(drMyRegistry.GetValue("dtOption_Select_27", 0))
            dtOption_Select_28 = CInt(drMyRegistry.GetValue("dtOption_Select_28", 0))
            dtOption_Select_29 = CInt(drMyRegistry.GetValue("dtOption_Select_29", 0))
            dtOption_Select_30 = CInt(drMyRegistry.GetValue("dtOption_Select_30", 0))
            dtOption_Select_31 = CInt(drMyRegistry.GetValue("dtOption_Select_31", 0))
            dtOption_Select_32 = CInt(drMyRegistry.GetValue("dtOption_Select_32", 0))
            dtOption_Select_33 = CInt(drMyRegistry.GetValue("dtOption_Select_33", 0))
            dtOption_Select_34 = CInt(drMyRegistry.GetValue("dtOption_Select_34", 0))
            dtOption_Select_35 = CInt(drMyRegistry.GetValue("dtOption_Select_35", 0))
            dtOption_Select_36 = CInt(drMyRegistry.GetValue("dtOption_Select_36", 0))
            dtOption_Select_37 = CInt(drMyRegistry.GetValue("dtOption_Select_37", 0))
            dtOption_Select_38 = CInt(drMyRegistry.GetValue("dtOption_Select_38", 0))
            dtOption_Select_39 = CInt(drMyRegistry.GetValue("dtOption_Select_39", 0))
            dtOption_Select_40 = CInt(drMyRegistry.GetValue("dtOption_Select_40", 0))
            dtOption_Select_41 = CInt(drMyRegistry.GetValue("dtOption_Select_41", 0))
            dtOption_Select_42 = CInt(drMyRegistry.GetValue("dtOption_Select_42", 0))
            dtOption_Select_43 = CInt(drMyRegistry.GetValue("dtOption_Select_43", 0))
            ' Flags 44 and 45 are the only ones in this list with non-zero defaults, 1024 and
            ' 1280.
            dtOption_Select_44 = CInt(drMyRegistry.GetValue("dtOption_Select_44", 1024))
            dtOption_Select_45 = CInt(drMyRegistry.GetValue("dtOption_Select_45", 1280))
            dtOption_Select_46 = CInt(drMyRegistry.GetValue("dtOption_Select_46", 0))
            dtOption_Select_47 = CInt(drMyRegistry.GetValue("dtOption_Select_47", 0))
            dtOption_Select_48 = CInt(drMyRegistry.GetValue("dtOption_Select_48", 0))
            dtOption_Select_49 = CInt(drMyRegistry.GetValue("dtOption_Select_49", 0))
            dtOption_Select_50 = CInt(drMyRegistry.GetValue("dtOption_Select_50", 0))
            dtOption_Select_51 = CInt(drMyRegistry.GetValue("dtOption_Select_51", 0))
            dtOption_Select_52 = CInt(drMyRegistry.GetValue("dtOption_Select_52", 0))
            dtOption_Select_53 = CInt(drMyRegistry.GetValue("dtOption_Select_53", 0))
            dtOption_Select_54 = CInt(drMyRegistry.GetValue("dtOption_Select_54", 0))
            dtOption_Select_55 = CInt(drMyRegistry.GetValue("dtOption_Select_55", 0))
            dtOption_Select_56 = CInt(drMyRegistry.GetValue("dtOption_Select_56", 0))
            dtOption_Select_57 = CInt(drMyRegistry.GetValue("dtOption_Select_57", 0))
            dtOption_Select_58 = CInt(drMyRegistry.GetValue("dtOption_Select_58", 0))
            dtOption_Select_59 = CInt(drMyRegistry.GetValue("dtOption_Select_59", 0))
            dtOption_Select_60 = CInt(drMyRegistry.GetValue("dtOption_Select_60", 0))
            dtOption_Select_61 = CInt(drMyRegistry.GetValue("dtOption_Select_61", 0))
            ' Both date strings default to an empty string rather than to the "Nothing"
            ' placeholder used for folder and cooperation values.
            dtOption_Proc_Date = CStr(drMyRegistry.GetValue("dtOption_Proc_Date", ""))
            dtOption_File_Date = CStr(drMyRegistry.GetValue("dtOption_File_Date", ""))
            dtOption_Nou_Use_Index_Type = CInt(drMyRegistry.GetValue("dtOption_Nou_Use_Index_Type", 0))
            ' The width defaults to 100, while the other Non_Use values default to 0.
            dtOption_Non_Use_Width = CInt(drMyRegistry.GetValue("dtOption_Non_Use_Width", 100))
            dtOption_Non_Use_Color_No = CInt(drMyRegistry.GetValue("dtOption_Non_Use_Color_No", 0))
            dtOption_Non_Use_Text_No = CInt(drMyRegistry.GetValue("dtOption_Non_Use_Text_No", 0))
            dtOption_Non_Use_Icon = CInt(drMyRegistry.GetValue("dtOption_Non_Use_Icon", 0))
            dtOption_Non_Use_Icon_No = CInt(drMyRegistry.GetValue("dtOption_Non_Use_Icon_No", 0))
            ' Each colour group stores a number, a name label, and alpha, red, green and blue
            ' components. The defaults come from a named System.Drawing colour, and the label
            ' begins with the same number as the number default, as in 40 and "40 DimGray". The
            ' Byte components of the default colour are widened to Short by CShort.
            dtOption_Color_Form_Color_No = CShort(drMyRegistry.GetValue("dtOption_Color_Form_Color_No", CShort(40)))
            dtOption_Color_Form_Color_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Form_Color_Name", "40 DimGray"))
            dtOption_Color_Form_Color_R = CShort(drMyRegistry.GetValue("dtOption_Color_Form_Color_R", CShort(Color.DimGray.R)))
            dtOption_Color_Form_Color_G = CShort(drMyRegistry.GetValue("dtOption_Color_Form_Color_G", CShort(Color.DimGray.G)))
            dtOption_Color_Form_Color_B = CShort(drMyRegistry.GetValue("dtOption_Color_Form_Color_B", CShort(Color.DimGray.B)))
            dtOption_Color_Form_Color_A = CShort(drMyRegistry.GetValue("dtOption_Color_Form_Color_A", CShort(Color.DimGray.A)))
            dtOption_Color_Form_Font_No = CShort(drMyRegistry.GetValue("dtOption_Color_Form_Font_No", CShort(130)))
            dtOption_Color_Form_Font_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Form_Font_Name", "130 White"))
            dtOption_Color_Form_Font_R = CShort(drMyRegistry.GetValue("dtOption_Color_Form_Font_R", CShort(Color.White.R)))
            dtOption_Color_Form_Font_G = CShort(drMyRegistry.GetValue("dtOption_Color_Form_Font_G", CShort(Color.White.G)))
            dtOption_Color_Form_Font_B = CShort(drMyRegistry.GetValue("dtOption_Color_Form_Font_B", CShort(Color.White.B)))
            dtOption_Color_Form_Font_A = CShort(drMyRegistry.GetValue("dtOption_Color_Form_Font_A", CShort(Color.White.A)))
            ' The menu button groups follow the same six-value pattern, with Gray and White as
            ' defaults.
            dtOption_Color_Menu_Button_No = CShort(drMyRegistry.GetValue("dtOption_Color_Menu_Button_No", CShort(43)))
            dtOption_Color_Menu_Button_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Menu_Button_Name", "43 Gray"))
            dtOption_Color_Menu_Button_R = CShort(drMyRegistry.GetValue("dtOption_Color_Menu_Button_R", CShort(Color.Gray.R)))
            dtOption_Color_Menu_Button_G = CShort(drMyRegistry.GetValue("dtOption_Color_Menu_Button_G", CShort(Color.Gray.G)))
            dtOption_Color_Menu_Button_B = CShort(drMyRegistry.GetValue("dtOption_Color_Menu_Button_B", CShort(Color.Gray.B)))
            dtOption_Color_Menu_Button_A = CShort(drMyRegistry.GetValue("dtOption_Color_Menu_Button_A", CShort(Color.Gray.A)))
            dtOption_Color_Menu_Button_Font_No = CShort(drMyRegistry.GetValue("dtOption_Color_Menu_Button_Font_No", CShort(130)))
            dtOption_Color_Menu_Button_Font_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Menu_Button_Font_Name", "130 White"))
            dtOption_Color_Menu_Button_Font_R = CShort(drMyRegistry.GetValue("dtOption_Color_Menu_Button_Font_R", CShort(Color.White.R)))
            dtOption_Color_Menu_Button_Font_G = CShort(drMyRegistry.GetValue("dtOption_Color_Menu_Button_Font_G", CShort(Color.White.G)))
            dtOption_Color_Menu_Button_Font_B = CShort(drMyRegistry.GetValue("dtOption_Color_Menu_Button_Font_B", CShort(Color.White.B)))
            dtOption_Color_Menu_Button_Font_A = CShort(drMyRegistry.GetValue("dtOption_Color_Menu_Button_Font_A", CShort(Color.White.A)))
            ' The groups named Shcat default to Maroon with MistyRose text.
            dtOption_Color_Shcat_Button_No = CShort(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_No", CShort(73)))
            dtOption_Color_Shcat_Button_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_Name", "73 Maroon"))
            dtOption_Color_Shcat_Button_R = CShort(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_R", CShort(Color.Maroon.R)))
            dtOption_Color_Shcat_Button_G = CShort(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_G", CShort(Color.Maroon.G)))
            dtOption_Color_Shcat_Button_B = CShort(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_B", CShort(Color.Maroon.B)))
            dtOption_Color_Shcat_Button_A = CShort(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_A", CShort(Color.Maroon.A)))
            dtOption_Color_Shcat_Button_Font_No = CShort(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_Font_No", CShort(85)))
            dtOption_Color_Shcat_Button_Font_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_Font_Name", "85 MistyRose"))
            dtOption_Color_Shcat_Button_Font_R = CShort(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_Font_R", CShort(Color.MistyRose.R)))
            dtOption_Color_Shcat_Button_Font_G = CShort(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_Font_G", CShort(Color.MistyRose.G)))
            dtOption_Color_Shcat_Button_Font_B = CShort(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_Font_B", CShort(Color.MistyRose.B)))
            dtOption_Color_Shcat_Button_Font_A = CShort(drMyRegistry.GetValue("dtOption_Color_Shcat_Button_Font_A", CShort(Color.MistyRose.A)))
            ' The index colour groups come in pairs of back and font colours for the folder, file,
            ' delete, hold and select states, and each pair has its own defaults.
            dtOption_Color_Index_Folder_Back_No = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Back_No", CShort(68)))
            dtOption_Color_Index_Folder_Back_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Back_Name", "68 LightYellow"))
            dtOption_Color_Index_Folder_Back_R = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Back_R", CShort(Color.LightYellow.R)))
            dtOption_Color_Index_Folder_Back_G = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Back_G", CShort(Color.LightYellow.G)))
            dtOption_Color_Index_Folder_Back_B = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Back_B", CShort(Color.LightYellow.B)))
            dtOption_Color_Index_Folder_Back_A = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Back_A", CShort(Color.LightYellow.A)))
            dtOption_Color_Index_Folder_Font_No = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Font_No", CShort(9)))
            dtOption_Color_Index_Folder_Font_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Font_Name", "9 Blue"))
            dtOption_Color_Index_Folder_Font_R = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Font_R", CShort(Color.Blue.R)))
            dtOption_Color_Index_Folder_Font_G = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Font_G", CShort(Color.Blue.G)))
            dtOption_Color_Index_Folder_Font_B = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Font_B", CShort(Color.Blue.B)))
            dtOption_Color_Index_Folder_Font_A = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Folder_Font_A", CShort(Color.Blue.A)))
            dtOption_Color_Index_File_Back_No = CShort(drMyRegistry.GetValue("dtOption_Color_Index_File_Back_No", CShort(85)))
            dtOption_Color_Index_File_Back_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Index_File_Back_Name", "85 MistyRose"))
            dtOption_Color_Index_File_Back_R = CShort(drMyRegistry.GetValue("dtOption_Color_Index_File_Back_R", CShort(Color.MistyRose.R)))
            dtOption_Color_Index_File_Back_G = CShort(drMyRegistry.GetValue("dtOption_Color_Index_File_Back_G", CShort(Color.MistyRose.G)))
            dtOption_Color_Index_File_Back_B = CShort(drMyRegistry.GetValue("dtOption_Color_Index_File_Back_B", CShort(Color.MistyRose.B)))
            dtOption_Color_Index_File_Back_A = CShort(drMyRegistry.GetValue("dtOption_Color_Index_File_Back_A", CShort(Color.MistyRose.A)))
            dtOption_Color_Index_File_Font_No = CShort(drMyRegistry.GetValue("dtOption_Color_Index_File_Font_No", CShort(9)))
            dtOption_Color_Index_File_Font_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Index_File_Font_Name", "9 Blue"))
            dtOption_Color_Index_File_Font_R = CShort(drMyRegistry.GetValue("dtOption_Color_Index_File_Font_R", CShort(Color.Blue.R)))
            dtOption_Color_Index_File_Font_G = CShort(drMyRegistry.GetValue("dtOption_Color_Index_File_Font_G", CShort(Color.Blue.G)))
            dtOption_Color_Index_File_Font_B = CShort(drMyRegistry.GetValue("dtOption_Color_Index_File_Font_B", CShort(Color.Blue.B)))
            dtOption_Color_Index_File_Font_A = CShort(drMyRegistry.GetValue("dtOption_Color_Index_File_Font_A", CShort(Color.Blue.A)))
            dtOption_Color_Index_Delete_Back_No = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Back_No", CShort(12)))
            dtOption_Color_Index_Delete_Back_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Back_Name", "12 BurlyWood"))
            dtOption_Color_Index_Delete_Back_R = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Back_R", CShort(Color.BurlyWood.R)))
            dtOption_Color_Index_Delete_Back_G = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Back_G", CShort(Color.BurlyWood.G)))
            dtOption_Color_Index_Delete_Back_B = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Back_B", CShort(Color.BurlyWood.B)))
            dtOption_Color_Index_Delete_Back_A = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Back_A", CShort(Color.BurlyWood.A)))
            dtOption_Color_Index_Delete_Font_No = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Font_No", CShort(119)))
            dtOption_Color_Index_Delete_Font_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Font_Name", "119 Snow"))
            dtOption_Color_Index_Delete_Font_R = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Font_R", CShort(Color.Snow.R)))
            dtOption_Color_Index_Delete_Font_G = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Font_G", CShort(Color.Snow.G)))
            dtOption_Color_Index_Delete_Font_B = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Font_B", CShort(Color.Snow.B)))
            dtOption_Color_Index_Delete_Font_A = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Delete_Font_A", CShort(Color.Snow.A)))
            dtOption_Color_Index_Hold_Back_No = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Back_No", CShort(115)))
            dtOption_Color_Index_Hold_Back_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Back_Name", "115 Silver"))
            dtOption_Color_Index_Hold_Back_R = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Back_R", CShort(Color.Silver.R)))
            dtOption_Color_Index_Hold_Back_G = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Back_G", CShort(Color.Silver.G)))
            dtOption_Color_Index_Hold_Back_B = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Back_B", CShort(Color.Silver.B)))
            dtOption_Color_Index_Hold_Back_A = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Back_A", CShort(Color.Silver.A)))
            dtOption_Color_Index_Hold_Font_No = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Font_No", CShort(85)))
            dtOption_Color_Index_Hold_Font_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Font_Name", "85 MistyRose"))
            dtOption_Color_Index_Hold_Font_R = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Font_R", CShort(Color.MistyRose.R)))
            dtOption_Color_Index_Hold_Font_G = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Font_G", CShort(Color.MistyRose.G)))
            dtOption_Color_Index_Hold_Font_B = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Font_B", CShort(Color.MistyRose.B)))
            dtOption_Color_Index_Hold_Font_A = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Hold_Font_A", CShort(Color.MistyRose.A)))
            dtOption_Color_Index_Select_Back_No = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Select_Back_No", CShort(43)))
            dtOption_Color_Index_Select_Back_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Index_Select_Back_Name", "43 Gray"))
            dtOption_Color_Index_Select_Back_R = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Select_Back_R", CShort(Color.Gray.R)))
            dtOption_Color_Index_Select_Back_G = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Select_Back_G", CShort(Color.Gray.G)))
            dtOption_Color_Index_Select_Back_B = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Select_Back_B", CShort(Color.Gray.B)))
            dtOption_Color_Index_Select_Back_A = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Select_Back_A", CShort(Color.Gray.A)))
            dtOption_Color_Index_Select_Font_No = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Select_Font_No", CShort(85)))
            dtOption_Color_Index_Select_Font_Name = CStr(drMyRegistry.GetValue("dtOption_Color_Index_Select_Font_Name", "85 MistyRose"))
            dtOption_Color_Index_Select_Font_R = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Select_Font_R", CShort(Color.MistyRose.R)))
            dtOption_Color_Index_Select_Font_G = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Select_Font_G", CShort(Color.MistyRose.G)))
            dtOption_Color_Index_Select_Font_B = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Select_Font_B", CShort(Color.MistyRose.B)))
            dtOption_Color_Index_Select_Font_A = CShort(drMyRegistry.GetValue("dtOption_Color_Index_Select_Font_A", CShort(Color.MistyRose.A)))
            ' Closed inside the branch that opened it. The Color values below are built whether or
            ' not the key existed.
            drMyRegistry.Close()
        End If
        ' Color.FromArgb takes alpha first, then red, green and blue. Each component must lie
        ' between 0 and 255, so a stored component outside that range, such as 300, passes CShort
        ' but raises an ArgumentException here.
        dtOption_Color_Form_Color = Color.FromArgb(dtOption_Color_Form_Color_A, dtOption_Color_Form_Color_R, dtOption_Color_Form_Color_G, dtOption_Color_Form_Color_B)
        dtOption_Color_Form_Font = Color.FromArgb(dtOption_Color_Form_Font_A, dtOption_Color_Form_Font_R, dtOption_Color_Form_Font_G, dtOption_Color_Form_Font_B)
        dtOption_Color_Menu_Button = Color.FromArgb(dtOption_Color_Menu_Button_A, dtOption_Color_Menu_Button_R, dtOption_Color_Menu_Button_G, dtOption_Color_Menu_Button_B)
        dtOption_Color_Menu_Button_Font = Color.FromArgb(dtOption_Color_Menu_Button_Font_A, dtOption_Color_Menu_Button_Font_R, dtOption_Color_Menu_Button_Font_G, dtOption_Color_Menu_Button_Font_B)
        dtOption_Color_Shcat_Button = Color.FromArgb(dtOption_Color_Shcat_Button_A, dtOption_Color_Shcat_Button_R, dtOption_Color_Shcat_Button_G, dtOption_Color_Shcat_Button_B)
        dtOption_Color_Shcat_Button_Font = Color.FromArgb(dtOption_Color_Shcat_Button_Font_A, dtOption_Color_Shcat_Button_Font_R, dtOption_Color_Shcat_Button_Font_G, dtOption_Color_Shcat_Button_Font_B)
        dtOption_Color_Index_Folder_Back = Color.FromArgb(dtOption_Color_Index_Folder_Back_A, dtOption_Color_Index_Folder_Back_R, dtOption_Color_Index_Folder_Back_G, dtOption_Color_Index_Folder_Back_B)
        dtOption_Color_Index_Folder_Font = Color.FromArgb(dtOption_Color_Index_Folder_Font_A, dtOption_Color_Index_Folder_Font_R, dtOption_Color_Index_Folder_Font_G, dtOption_Color_Index_Folder_Font_B)
        dtOption_Color_Index_File_Back = Color.FromArgb(dtOption_Color_Index_File_Back_A, dtOption_Color_Index_File_Back_R, dtOption_Color_Index_File_Back_G, dtOption_Color_Index_File_Back_B)
        dtOption_Color_Index_File_Font = Color.FromArgb(dtOption_Color_Index_File_Font_A, dtOption_Color_Index_File_Font_R, dtOption_Color_Index_File_Font_G, dtOption_Color_Index_File_Font_B)
        dtOption_Color_Index_Delete_Back = Color.FromArgb(dtOption_Color_Index_Delete_Back_A, dtOption_Color_Index_Delete_Back_R, dtOption_Color_Index_Delete_Back_G, dtOption_Color_Index_Delete_Back_B)
        dtOption_Color_Index_Delete_Font = Color.FromArgb(dtOption_Color_Index_Delete_Font_A, dtOption_Color_Index_Delete_Font_R, dtOption_Color_Index_Delete_Font_G, dtOption_Color_Index_Delete_Font_B)
        dtOption_Color_Index_Hold_Back = Color.FromArgb(dtOption_Color_Index_Hold_Back_A, dtOption_Color_Index_Hold_Back_R, dtOption_Color_Index_Hold_Back_G, dtOption_Color_Index_Hold_Back_B)
        dtOption_Color_Index_Hold_Font = Color.FromArgb(dtOption_Color_Index_Hold_Font_A, dtOption_Color_Index_Hold_Font_R, dtOption_Color_Index_Hold_Font_G, dtOption_Color_Index_Hold_Font_B)
        dtOption_Color_Index_Select_Back = Color.FromArgb(dtOption_Color_Index_Select_Back_A, dtOption_Color_Index_Select_Back_R, dtOption_Color_Index_Select_Back_G, dtOption_Color_Index_Select_Back_B)
        dtOption_Color_Index_Select_Font = Color.FromArgb(dtOption_Color_Index_Select_Font_A, dtOption_Color_Index_Select_Font_R, dtOption_Color_Index_Select_Font_G, dtOption_Color_Index_Select_Font_B)
        ' Values 0 to 3 of dtOption_Select_01 replace the form colour just built from its stored
        ' components with a preset. For example, 2 gives Black whatever the stored R, G and B are.
        ' Any other value keeps the stored ARGB colour. The default 0 gives DimGray, which equals
        ' the default components.
        Select Case dtOption_Select_01
            Case 0
                dtOption_Color_Form_Color = Color.DimGray
            Case 1
                dtOption_Color_Form_Color = Color.Indigo
            Case 2
                dtOption_Color_Form_Color = Color.Black
            Case 3
                dtOption_Color_Form_Color = Color.Navy
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Writes the three folder strings to the per-version folder section, opening it for writing or
    ''' creating it. Friend_Module_Registry_Sub_Folder_Input also calls this to seed the section on
    ''' first use.
    ''' </summary>
    Public Sub Friend_Module_Registry_Sub_Folder_Save()
        Dim drMyRegistry As Microsoft.Win32.RegistryKey 'フォームパスのインスタンス

        drMyRegistry = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Folder_OpenSubKey, True) 'セクションの指定と値の書き込み
        If drMyRegistry Is Nothing Then '550
            drMyRegistry = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Folder_OpenSubKey)
        End If
        ' Each value is written as a string under the same name the read routine looks up, so a
        ' save followed by a read returns the same three strings.
        drMyRegistry.SetValue("dtOption_Folder_01", dtOption_Folder_01)
        drMyRegistry.SetValue("dtOption_Folder_02", dtOption_Folder_02)
        drMyRegistry.SetValue("dtOption_Folder_03", dtOption_Folder_03)
        drMyRegistry.Close()
    End Sub
    ''' <summary>
    ''' Writes the current cooperation variables unchanged, opening the section or creating it. It
    ''' is the writer that Friend_Module_Registry_Sub_Cooperation_Input uses to seed a missing
    ''' section, and unlike the initialise routine it does not reset anything first.
    ''' </summary>
    Public Sub Friend_Module_Registry_Sub_Cooperation_Save()
        Dim drMyRegistry As Microsoft.Win32.RegistryKey 'フォームパスのインスタンス

        drMyRegistry = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Cooperation_OpenSubKey, True) 'セクションの指定と値の書き込み
        If drMyRegistry Is Nothing Then '550
            drMyRegistry = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Cooperation_OpenSubKey)
        End If
        drMyRegistry.SetValue("drCooperation_Mode", drCooperation_Mode)
        ' The Short entry count is stored as text by SetValue and is converted back with CShort on
        ' read.
        drMyRegistry.SetValue("drCooperation_Entry", drCooperation_Entry)
        drMyRegistry.SetValue("drCooperation_Data_01", drCooperation_Data_01)
        drMyRegistry.SetValue("drCooperation_Data_02", drCooperation_Data_02)
        drMyRegistry.SetValue("drCooperation_Data_03", drCooperation_Data_03)
        drMyRegistry.SetValue("drCooperation_Data_04", drCooperation_Data_04)
        drMyRegistry.SetValue("drCooperation_Data_05", drCooperation_Data_05)
        drMyRegistry.SetValue("drCooperation_Data_06", drCooperation_Data_06)
        drMyRegistry.SetValue("drCooperation_Data_07", drCooperation_Data_07)
        drMyRegistry.SetValue("drCooperation_Data_08", drCooperation_Data_08)
        drMyRegistry.SetValue("drCooperation_Data_09", drCooperation_Data_09)
        drMyRegistry.SetValue("drCooperation_Data_10", drCooperation_Data_10)
        drMyRegistry.SetValue("drCooperation_Data_11", drCooperation_Data_11)
        drMyRegistry.SetValue("drCooperation_Data_12", drCooperation_Data_12)
        drMyRegistry.SetValue("drCooperation_Data_13", drCooperation_Data_13)
        drMyRegistry.SetValue("drCooperation_Data_14", drCooperation_Data_14)
        drMyRegistry.SetValue("drCooperation_Data_15", drCooperation_Data_15)
        drMyRegistry.SetValue("drCooperation_Data_16", drCooperation_Data_16)
        drMyRegistry.SetValue("drCooperation_Data_17", drCooperation_Data_17)
        drMyRegistry.SetValue("drCooperation_Data_18", drCooperation_Data_18)
        drMyRegistry.SetValue("drCooperation_Data_19", drCooperation_Data_19)
        drMyRegistry.SetValue("drCooperation_Data_20", drCooperation_Data_20)
        drMyRegistry.Close()
    End Sub
    ''' <summary>
    ''' Writes only the home folder and flags 13 and 61 to the per-version option section, opening
    ''' it or creating it. All other option and colour values read by
    ''' Friend_Module_Registry_Sub_Registry_Input are left as they are in the registry, or fall back
    ''' to their read defaults if they were never written.
    ''' </summary>
    Public Sub Friend_Module_Registry_Sub_Registry_Save()
        Dim drMyRegistry As Microsoft.Win32.RegistryKey 'フォームパスのインスタンス

        drMyRegistry = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Option_OpenSubKey, True) 'セクションの指定と値の書き込み
        If drMyRegistry Is Nothing Then '550
            drMyRegistry = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Option_OpenSubKey)
        End If
        ' The value names match those in Friend_Module_Registry_Sub_Registry_Input, so these three
        ' values survive a save followed by a read.
        drMyRegistry.SetValue("dtOption_Home_Dir", dtOption_Home_Dir)
        drMyRegistry.SetValue("dtOption_Select_13", dtOption_Select_13)
        drMyRegistry.SetValue("dtOption_Select_61", dtOption_Select_61)
        drMyRegistry.Close()
    End Sub
End Module
