''' <summary>
''' Keeps the program's version record and its option settings in the current user's registry hive,
''' and works out the start-up status from them. Initialize builds two subkey paths into shared
''' module-level fields. It then reads the version record through Version_Input and, only when the
''' stored version and key values match the running ones, reads the options through Registry_Input.
''' It ends with a status of "SETUP" or "SETUP END" and a mode string that tells callers which case
''' applied. The two Save routines write the same value names that the Input routines read, so the
''' names in each pair must stay identical. Every routine talks to the caller through shared dc/dt
''' fields, not through parameters or return values.
''' </summary>
Module Friend_Module_Registry
  ''' <summary>
  ''' Entry point that decides the start-up state; the option path depends on the version fields, so
  ''' callers must have those fields set before calling it. There are four outcomes. No version key
  ''' gives SETUP with mode "NOTHING". A full version match with both gate options set to 1 gives
  ''' SETUP END. A full match without both gates gives SETUP with mode "LICENSE". Any mismatch gives
  ''' SETUP with mode "VERSION".
  ''' </summary>
  Public Sub Friend_Module_Registry_Initilaize()

    ' The clock is read once here, so the setup date stamped below comes from a single moment.
    Dim lgTime_Now = Date.Now

    ' The version record sits at a fixed path under the program's base key, so every version and
    ' revision reads and writes the same record.
    drProgram_Version_OpenSubKey = dcProgram_Reg_Key & "\Friend_of_Shortcut\Version_Section"
    ' Version and revision are joined straight onto the subkey name with no separator, so each
    ' version/revision pair gets its own option subkey. For example, version "1" and revision "2"
    ' give "...\Friend_of_Shortcut_12\Option_Section", so options saved under another pair are not
    ' seen.
    drProgram_Option_OpenSubKey = dcProgram_Reg_Key & "\Friend_of_Shortcut_" & dcProgram_Version & dcProgram_Revision & "\Option_Section"

    ' This must run after both paths are assigned, because it opens the version path and fills the
    ' dcProgram_Reg_* fields that the comparison below reads.
    Call Friend_Module_Registry_Sub_Version_Input()

    ' Version_Input sets "NOTHING" only when the version subkey is missing, which means nothing
    ' has been registered under this user yet.
    If dcProgram_Reg_Mode = "NOTHING" Then
      dcProgram_key_Status = "SETUP"
      ' The date is held only in memory at this point; Version_Save stamps its own current date
      ' when the record is actually written.
      dcProgram_Reg_Setup_Date = lgTime_Now.ToString("yyyyMMdd")
      Return
    End If

    ' All four pairs must be equal. VB's And evaluates every comparison, but none of them has side
    ' effects, so that is harmless. A single mismatch skips this block and falls through to the
    ' "VERSION" outcome at the end.
    If dcProgram_Version = dcProgram_Reg_Version And dcProgram_Revision = dcProgram_Reg_Revision And
       dcProgram_key_Version = dcProgram_Reg_Key_Version And dcProgram_key_Number = dcProgram_Reg_Key_Number Then

      ' Options are loaded only on this matching path, so on the other outcomes the dtOption_*
      ' fields and the composed colors keep whatever they held before this call.
      Call Friend_Module_Registry_Sub_Registry_Input()

      ' Both gate options default to 0 when their values are absent, so a fresh or partial option
      ' key never reaches SETUP END. Only a saved 1 in both slots does.
      If dtOption_Select_00 = 1 And dtOption_Select_59 = 1 Then
        dcProgram_key_Status = "SETUP END"
        Return

      Else
        ' This overwrites the mode that Registry_Input just set, so callers see "LICENSE" whether
        ' or not the option key existed.
        dcProgram_Reg_Mode = "LICENSE"
        dcProgram_key_Status = "SETUP"
        Return
      End If

    End If

    ' Reached only when the version record exists but one of the four compared values differs from
    ' the running program.
    dcProgram_key_Status = "SETUP"
    dcProgram_Reg_Mode = "VERSION"

  End Sub

  ''' <summary>
  ''' Fills the dcProgram_Reg_* fields from the version record, or sets the mode to "NOTHING" when
  ''' the record is missing. Each lookup uses the field's current value (or the running version) as
  ''' its fallback, so a missing value leaves the field as it was.
  ''' </summary>
  Public Sub Friend_Module_Registry_Sub_Version_Input()

    ' The key is opened writable even though this routine only reads. OpenSubKey returns Nothing
    ' when the subkey does not exist, and that is the signal tested just below.
    Dim lgRegKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Version_OpenSubKey, True)

    ' The mode is cleared first, so after this call it is either "" (record found) or "NOTHING"
    ' (record missing), never a value from an earlier run.
    dcProgram_Reg_Mode = ""

    ' When the key is missing, no field is touched and there is no handle to close.
    If lgRegKey Is Nothing Then
      dcProgram_Reg_Mode = "NOTHING"
      Return

    End If

    ' CInt raises an InvalidCastException if a stored value cannot be read as a number, so a
    ' hand-edited non-numeric value stops start-up here.
    dcProgram_Reg_Key_Version = CInt(lgRegKey.GetValue("dcProgram_Reg_Key_Version", dcProgram_Reg_Key_Version))
    dcProgram_Reg_Key_Number = CInt(lgRegKey.GetValue("dcProgram_Reg_Key_Number", dcProgram_Reg_Key_Number))
    ' The fallback is the running version, not the old field value, so a record missing this one
    ' value counts as a version match in Initialize. The revision line below works the same way.
    dcProgram_Reg_Version = CStr(lgRegKey.GetValue("dcProgram_Reg_Version", dcProgram_Version))
    dcProgram_Reg_Revision = CStr(lgRegKey.GetValue("dcProgram_Reg_Revision", dcProgram_Revision))
    ' CChar keeps only the first character of a stored string.
    dcProgram_Reg_Master = CChar(lgRegKey.GetValue("dcProgram_Reg_Master", dcProgram_Reg_Master))
    dcProgram_Reg_Master_Key = CStr(lgRegKey.GetValue("dcProgram_Reg_Master_Key", dcProgram_Reg_Master_Key))
    ' Holds the date stamped by the last Version_Save.
    dcProgram_Reg_Setup_Date = CStr(lgRegKey.GetValue("dcProgram_Reg_Setup_Date", dcProgram_Reg_Setup_Date))

    ' The handle is released only on the found path; the missing path returned before any handle
    ' existed.
    lgRegKey.Close()

  End Sub

  ''' <summary>
  ''' Writes the version record, creating the subkey if needed. It stamps today's date and records
  ''' the running version and revision, so the next Initialize compares against the program that did
  ''' the saving.
  ''' </summary>
  Public Sub Friend_Module_Registry_Sub_Version_Save()

    ' The key is opened writable, because SetValue on a key opened read-only fails.
    Dim lgRegKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Version_OpenSubKey, True)

    If lgRegKey Is Nothing Then
      ' CreateSubKey also creates any missing parent keys along the path and returns a writable
      ' key.
      lgRegKey = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Version_OpenSubKey)
    End If

    ' The setup date is always replaced with today's date, in the same eight-digit year-month-day
    ' layout as Initialize, so any date set earlier in memory is discarded.
    dcProgram_Reg_Setup_Date = Format(Now(), "yyyyMMdd")

    ' The program name is written but Version_Input never reads it back.
    lgRegKey.SetValue("dcProgram_Name", dcProgram_Name)
    ' The key version and number are written from the dcProgram_Reg_* fields. Initialize compares
    ' these against dcProgram_key_Version and dcProgram_key_Number, so those pairs must be equal
    ' at save time for the next start to match.
    lgRegKey.SetValue("dcProgram_Reg_Key_Version", dcProgram_Reg_Key_Version)
    lgRegKey.SetValue("dcProgram_Reg_Key_Number", dcProgram_Reg_Key_Number)
    ' The running version is written, not the dcProgram_Reg_Version read earlier, so saving always
    ' brings the record up to date with the current build.
    lgRegKey.SetValue("dcProgram_Reg_Version", dcProgram_Version)
    lgRegKey.SetValue("dcProgram_Reg_Revision", dcProgram_Revision)
    lgRegKey.SetValue("dcProgram_Reg_Master", dcProgram_Reg_Master)
    lgRegKey.SetValue("dcProgram_Reg_Master_Key", dcProgram_Reg_Master_Key)
    lgRegKey.SetValue("dcProgram_Reg_Setup_Date", dcProgram_Reg_Setup_Date)

    ' Releases the handle after all values are written.
    lgRegKey.Close()

  End Sub

  ''' <summary>
  ''' Loads every option from the version-specific option subkey, then builds the Color fields from
  ''' their stored components. A missing subkey leaves the option fields untouched and sets the mode
  ''' to "Nothing". The composition and the form-color override at the end run in both cases.
  ''' </summary>
  Public Sub Friend_Module_Registry_Sub_Registry_Input()

    ' The key is opened read-only, because this routine only reads; Registry_Save opens the same
    ' path writable.
    Dim lgRegKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Option_OpenSubKey, False)

    'OpenSubKey(name) .. Name of the subkey to be opened.
    'OpenSubKey(name, writable) .. Set to true to indicate that you need write permission on the key. 
    '  If writable is false the method opens the key for reading.

    dcProgram_Reg_Mode = ""

    ' With no option key, every dtOption_* field keeps its prior value. The Color composition
    ' after End If still runs on those values.
    If lgRegKey Is Nothing Then
      ' This string differs in case from the "NOTHING" set by Version_Input. Initialize does not
      ' test the mode after this call: it either returns or overwrites it with "LICENSE".
      dcProgram_Reg_Mode = "Nothing"

    Else

    ' GetValue returns Object, and each result is assigned straight to its field, so the field's
    ' declared type decides the conversion. The directory falls back to the literal text "Nothing"
    ' when absent.
    dtOption_Home_Dir = lgRegKey.GetValue("dtOption_Home_Dir", "Nothing")
    ' All numbered select options fall back to 0 when absent, except slots 44 and 45. Slot 00 is
    ' one of the two gates Initialize checks for SETUP END.
    dtOption_Select_00 = lgRegKey.GetValue("dtOption_Select_00", 0)
    ' Slot 01 also picks the form background at the end of this routine and overrides the composed
    ' form color.
    dtOption_Select_01 = lgRegKey.GetValue("dtOption_Select_01", 0)
    dtOption_Select_02 = lgRegKey.GetValue("dtOption_Select_02", 0)
    dtOption_Select_03 = lgRegKey.GetValue("dtOption_Select_03", 0)
    dtOption_Select_04 = lgRegKey.GetValue("dtOption_Select_04", 0)
    dtOption_Select_05 = lgRegKey.GetValue("dtOption_Select_05", 0)
    dtOption_Select_06 = lgRegKey.GetValue("dtOption_Select_06", 0)
    dtOption_Select_07 = lgRegKey.GetValue("dtOption_Select_07", 0)
    dtOption_Select_08 = lgRegKey.GetValue("dtOption_Select_08", 0)
    dtOption_Select_09 = lgRegKey.GetValue("dtOption_Select_09", 0)
    dtOption_Select_10 = lgRegKey.GetValue("dtOption_Select_10", 0)
    dtOption_Select_11 = lgRegKey.GetValue("dtOption_Select_11", 0)
    dtOption_Select_12 = lgRegKey.GetValue("dtOption_Select_12", 0)
    dtOption_Select_13 = lgRegKey.GetValue("dtOption_Select_13", 0)
    dtOption_Select_14 = lgRegKey.GetValue("dtOption_Select_14", 0)
    dtOption_Select_15 = lgRegKey.GetValue("dtOption_Select_15", 0)
    dtOption_Select_16 = lgRegKey.GetValue("dtOption_Select_16", 0)
    dtOption_Select_17 = lgRegKey.GetValue("dtOption_Select_17", 0)
    dtOption_Select_18 = lgRegKey.GetValue("dtOption_Select_18", 0)
    dtOption_Select_19 = lgRegKey.GetValue("dtOption_Select_19", 0)

    dtOption_Select_20 = lgRegKey.GetValue("dtOption_Select_20", 0)
    dtOption_Select_21 = lgRegKey.GetValue("dtOption_Select_21", 0)
    dtOption_Select_22 = lgRegKey.GetValue("dtOption_Select_22", 0)
    dtOption_Select_23 = lgRegKey.GetValue("dtOption_Select_23", 0)
    dtOption_Select_24 = lgRegKey.GetValue("dtOption_Select_24", 0)
    dtOption_Select_25 = lgRegKey.GetValue("dtOption_Select_25", 0)
    dtOption_Select_26 = lgRegKey.GetValue("dtOption_Select_26", 0)
    dtOption_Select_27 = lgRegKey.GetValue("dtOption_Select_27", 0)
    dtOption_Select_28 = lgRegKey.GetValue("dtOption_Select_28", 0)
    dtOption_Select_29 = lgRegKey.GetValue("dtOption_Select_29", 0)

    dtOption_Select_30 = lgRegKey.GetValue("dtOption_Select_30", 0)
    dtOption_Select_31 = lgRegKey.GetValue("dtOption_Select_31", 0)
    dtOption_Select_32 = lgRegKey.GetValue("dtOption_Select_32", 0)
    dtOption_Select_33 = lgRegKey.GetValue("dtOption_Select_33", 0)
    dtOption_Select_34 = lgRegKey.GetValue("dtOption_Select_34", 0)
    dtOption_Select_35 = lgRegKey.GetValue("dtOption_Select_35", 0)
    dtOption_Select_36 = lgRegKey.GetValue("dtOption_Select_36", 0)
    dtOption_Select_37 = lgRegKey.GetValue("dtOption_Select_37", 0)
    dtOption_Select_38 = lgRegKey.GetValue("dtOption_Select_38", 0)
    dtOption_Select_39 = lgRegKey.GetValue("dtOption_Select_39", 0)

    dtOption_Select_40 = lgRegKey.GetValue("dtOption_Select_40", 0)
    dtOption_Select_41 = lgRegKey.GetValue("dtOption_Select_41", 0)
    dtOption_Select_42 = lgRegKey.GetValue("dtOption_Select_42", 0)
    dtOption_Select_43 = lgRegKey.GetValue("dtOption_Select_43", 0)
    ' Slots 44 and 45 are the only select options with non-zero fallbacks, 1024 and 1280, so a
    ' fresh key starts with those two values set.
    dtOption_Select_44 = lgRegKey.GetValue("dtOption_Select_44", 1024)
    dtOption_Select_45 = lgRegKey.GetValue("dtOption_Select_45", 1280)
    dtOption_Select_46 = lgRegKey.GetValue("dtOption_Select_46", 0)
    dtOption_Select_47 = lgRegKey.GetValue("dtOption_Select_47", 0)
    dtOption_Select_48 = lgRegKey.GetValue("dtOption_Select_48", 0)
    dtOption_Select_49 = lgRegKey.GetValue("dtOption_Select_49", 0)

    dtOption_Select_50 = lgRegKey.GetValue("dtOption_Select_50", 0)
    dtOption_Select_51 = lgRegKey.GetValue("dtOption_Select_51", 0)
    dtOption_Select_52 = lgRegKey.GetValue("dtOption_Select_52", 0)
    dtOption_Select_53 = lgRegKey.GetValue("dtOption_Select_53", 0)
    dtOption_Select_54 = lgRegKey.GetValue("dtOption_Select_54", 0)
    dtOption_Select_55 = lgRegKey.GetValue("dtOption_Select_55", 0)
    dtOption_Select_56 = lgRegKey.GetValue("dtOption_Select_56", 0)
    dtOption_Select_57 = lgRegKey.GetValue("dtOption_Select_57", 0)
    dtOption_Select_58 = lgRegKey.GetValue("dtOption_Select_58", 0)
    ' Slot 59 is the second gate Initialize checks together with slot 00.
    dtOption_Select_59 = lgRegKey.GetValue("dtOption_Select_59", 0)

    dtOption_Select_60 = lgRegKey.GetValue("dtOption_Select_60", 0)
    dtOption_Select_61 = lgRegKey.GetValue("dtOption_Select_61", 0)
    dtOption_Select_62 = lgRegKey.GetValue("dtOption_Select_62", 0)
    dtOption_Select_63 = lgRegKey.GetValue("dtOption_Select_63", 0)
    dtOption_Select_64 = lgRegKey.GetValue("dtOption_Select_64", 0)
    dtOption_Select_65 = lgRegKey.GetValue("dtOption_Select_65", 0)
    dtOption_Select_66 = lgRegKey.GetValue("dtOption_Select_66", 0)
    dtOption_Select_67 = lgRegKey.GetValue("dtOption_Select_67", 0)
    dtOption_Select_68 = lgRegKey.GetValue("dtOption_Select_68", 0)
    dtOption_Select_69 = lgRegKey.GetValue("dtOption_Select_69", 0)

    dtOption_Select_70 = lgRegKey.GetValue("dtOption_Select_70", 0)
    dtOption_Select_71 = lgRegKey.GetValue("dtOption_Select_71", 0)
    dtOption_Select_72 = lgRegKey.GetValue("dtOption_Select_72", 0)
    dtOption_Select_73 = lgRegKey.GetValue("dtOption_Select_73", 0)
    dtOption_Select_74 = lgRegKey.GetValue("dtOption_Select_74", 0)
    dtOption_Select_75 = lgRegKey.GetValue("dtOption_Select_75", 0)
    dtOption_Select_76 = lgRegKey.GetValue("dtOption_Select_76", 0)
    dtOption_Select_77 = lgRegKey.GetValue("dtOption_Select_77", 0)
    dtOption_Select_78 = lgRegKey.GetValue("dtOption_Select_78", 0)
    dtOption_Select_79 = lgRegKey.GetValue("dtOption_Select_79", 0)

    dtOption_Select_80 = lgRegKey.GetValue("dtOption_Select_80", 0)
    dtOption_Select_81 = lgRegKey.GetValue("dtOption_Select_81", 0)
    dtOption_Select_82 = lgRegKey.GetValue("dtOption_Select_82", 0)
    dtOption_Select_83 = lgRegKey.GetValue("dtOption_Select_83", 0)
    dtOption_Select_84 = lgRegKey.GetValue("dtOption_Select_84", 0)
    dtOption_Select_85 = lgRegKey.GetValue("dtOption_Select_85", 0)
    dtOption_Select_86 = lgRegKey.GetValue("dtOption_Select_86", 0)
    dtOption_Select_87 = lgRegKey.GetValue("dtOption_Select_87", 0)
    dtOption_Select_88 = lgRegKey.GetValue("dtOption_Select_88", 0)
    dtOption_Select_89 = lgRegKey.GetValue("dtOption_Select_89", 0)

    dtOption_Select_90 = lgRegKey.GetValue("dtOption_Select_90", 0)
    dtOption_Select_91 = lgRegKey.GetValue("dtOption_Select_91", 0)
    dtOption_Select_92 = lgRegKey.GetValue("dtOption_Select_92", 0)
    dtOption_Select_93 = lgRegKey.GetValue("dtOption_Select_93", 0)
    dtOption_Select_94 = lgRegKey.GetValue("dtOption_Select_94", 0)
    dtOption_Select_95 = lgRegKey.GetValue("dtOption_Select_95", 0)
    dtOption_Select_96 = lgRegKey.GetValue("dtOption_Select_96", 0)
    dtOption_Select_97 = lgRegKey.GetValue("dtOption_Select_97", 0)
    dtOption_Select_98 = lgRegKey.GetValue("dtOption_Select_98", 0)
    dtOption_Select_99 = lgRegKey.GetValue("dtOption_Select_99", 0)

    'Non start point
    dtOption_Proc_Date = lgRegKey.GetValue("dtOption_Proc_Date", "")
    ' Both date options fall back to an empty string when absent.
    dtOption_File_Date = lgRegKey.GetValue("dtOption_File_Date", "")

    ' The value name spelled "Nou" is read here and written under the same spelling in
    ' Registry_Save. Changing it in only one place would make the option reset to 0 on every
    ' start.
    dtOption_Nou_Use_Index_Type = lgRegKey.GetValue("dtOption_Nou_Use_Index_Type", 0)
    ' The width option falls back to 100.
    dtOption_Non_Use_Width = lgRegKey.GetValue("dtOption_Non_Use_Width", 100)

    dtOption_Non_Use_Color_No = lgRegKey.GetValue("dtOption_Non_Use_Color_No", 0)
    dtOption_Non_Use_Text_No = lgRegKey.GetValue("dtOption_Non_Use_Text_No", 0)
    dtOption_Non_Use_Icon = lgRegKey.GetValue("dtOption_Non_Use_Icon", 0)

    ' Each color option is a group of six values: a number, a display name that starts with that
    ' same number ("40 DimGray"), and separate R, G, B and A components. The fallbacks keep the
    ' number, the name and the components on the same named color.
    dtOption_Color_Form_Color_No = lgRegKey.GetValue("dtOption_Color_Form_Color_No", 40)
    dtOption_Color_Form_Color_Name = lgRegKey.GetValue("dtOption_Color_Form_Color_Name", "40 DimGray")
    ' The component fallbacks come from System.Drawing's named colors. For DimGray, R, G and B are
    ' each 105 and A is 255, so a fresh key rebuilds exactly Color.DimGray below.
    dtOption_Color_Form_Color_R = lgRegKey.GetValue("dtOption_Color_Form_Color_R", Color.DimGray.R)
    dtOption_Color_Form_Color_G = lgRegKey.GetValue("dtOption_Color_Form_Color_G", Color.DimGray.G)
    dtOption_Color_Form_Color_B = lgRegKey.GetValue("dtOption_Color_Form_Color_B", Color.DimGray.B)
    dtOption_Color_Form_Color_A = lgRegKey.GetValue("dtOption_Color_Form_Color_A", Color.DimGray.A)

    ' The form font group defaults to White, number 130, the same fallback the menu button font
    ' uses.
    dtOption_Color_Form_Font_No = lgRegKey.GetValue("dtOption_Color_Form_Font_No", 130)
    dtOption_Color_Form_Font_Name = lgRegKey.GetValue("dtOption_Color_Form_Font_Name", "130 White")
    dtOption_Color_Form_Font_R = lgRegKey.GetValue("dtOption_Color_Form_Font_R", Color.White.R)
    dtOption_Color_Form_Font_G = lgRegKey.GetValue("dtOption_Color_Form_Font_G", Color.White.G)
    dtOption_Color_Form_Font_B = lgRegKey.GetValue("dtOption_Color_Form_Font_B", Color.White.B)
    dtOption_Color_Form_Font_A = lgRegKey.GetValue("dtOption_Color_Form_Font_A", Color.White.A)

    ' The menu button group defaults to Gray, number 43, the same fallback the index select
    ' background uses.
    dtOption_Color_Menu_Button_No = lgRegKey.GetValue("dtOption_Color_Menu_Button_No", 43)
    dtOption_Color_Menu_Button_Name = lgRegKey.GetValue("dtOption_Color_Menu_Button_Name", "43 Gray")

    dtOption_Color_Menu_Button_R = lgRegKey.GetValue("dtOption_Color_Menu_Button_R", Color.Gray.R)
    dtOption_Color_Menu_Button_G = lgRegKey.GetValue("dtOption_Color_Menu_Button_G", Color.Gray.G)
    dtOption_Color_Menu_Button_B = lgRegKey.GetValue("dtOption_Color_Menu_Button_B", Color.Gray.B)
    dtOption_Color_Menu_Button_A = lgRegKey.GetValue("dtOption_Color_Menu_Button_A", Color.Gray.A)

    dtOption_Color_Menu_Button_Font_No = lgRegKey.GetValue("dtOption_Color_Menu_Button_Font_No", 130)
    dtOption_Color_Menu_Button_Font_Name = lgRegKey.GetValue("dtOption_Color_Menu_Button_Font_Name", "130 White")
    dtOption_Color_Menu_Button_Font_R = lgRegKey.GetValue("dtOption_Color_Menu_Button_Font_R", Color.White.R)
    dtOption_Color_Menu_Button_Font_G = lgRegKey.GetValue("dtOption_Color_Menu_Button_Font_G", Color.White.G)
    dtOption_Color_Menu_Button_Font_B = lgRegKey.GetValue("dtOption_Color_Menu_Button_Font_B", Color.White.B)
    dtOption_Color_Menu_Button_Font_A = lgRegKey.GetValue("dtOption_Color_Menu_Button_Font_A", Color.White.A)

    ' The shortcut button group defaults to Maroon, number 73, with its font group below
    ' defaulting to MistyRose, number 85.
    dtOption_Color_Shcat_Button_No = lgRegKey.GetValue("dtOption_Color_Shcat_Button_No", 73)
    dtOption_Color_Shcat_Button_Name = lgRegKey.GetValue("dtOption_Color_Shcat_Button_Name", "73 Maroon")

    dtOption_Color_Shcat_Button_R = lgRegKey.GetValue("dtOption_Color_Shcat_Button_R", Color.Maroon.R)
    dtOption_Color_Shcat_Button_G = lgRegKey.GetValue("dtOption_Color_Shcat_Button_G", Color.Maroon.G)
    dtOption_Color_Shcat_Button_B = lgRegKey.GetValue("dtOption_Color_Shcat_Button_B", Color.Maroon.B)
    dtOption_Color_Shcat_Button_A = lgRegKey.GetValue("dtOption_Color_Shcat_Button_A", Color.Maroon.A)

    dtOption_Color_Shcat_Button_Font_No = lgRegKey.GetValue("dtOption_Color_Shcat_Button_Font_No", 85)     'MistyRose
    dtOption_Color_Shcat_Button_Font_Name = lgRegKey.GetValue("dtOption_Color_Shcat_Button_Font_Name", "85 MistyRose")

    dtOption_Color_Shcat_Button_Font_R = lgRegKey.GetValue("dtOption_Color_Shcat_Button_Font_R", Color.MistyRose.R)
    dtOption_Color_Shcat_Button_Font_G = lgRegKey.GetValue("dtOption_Color_Shcat_Button_Font_G", Color.MistyRose.G)
    dtOption_Color_Shcat_Button_Font_B = lgRegKey.GetValue("dtOption_Color_Shcat_Button_Font_B", Color.MistyRose.B)
    dtOption_Color_Shcat_Button_Font_A = lgRegKey.GetValue("dtOption_Color_Shcat_Button_Font_A", Color.MistyRose.A)

    ' The index folder background defaults to LightYellow, number 68; the folder and file font
    ' groups both default to Blue, number 9.
    dtOption_Color_Index_Folder_Back_No = lgRegKey.GetValue("dtOption_Color_Index_Folder_Back_No", 68)              'LightYellow
    dtOption_Color_Index_Folder_Back_Name = lgRegKey.GetValue("dtOption_Color_Index_Folder_Back_Name", "68 LightYellow")

    dtOption_Color_Index_Folder_Back_R = lgRegKey.GetValue("dtOption_Color_Index_Folder_Back_R", Color.LightYellow.R)
    dtOption_Color_Index_Folder_Back_G = lgRegKey.GetValue("dtOption_Color_Index_Folder_Back_G", Color.LightYellow.G)
    dtOption_Color_Index_Folder_Back_B = lgRegKey.GetValue("dtOption_Color_Index_Folder_Back_B", Color.LightYellow.B)
    dtOption_Color_Index_Folder_Back_A = lgRegKey.GetValue("dtOption_Color_Index_Folder_Back_A", Color.LightYellow.A)

    dtOption_Color_Index_Folder_Font_No = lgRegKey.GetValue("dtOption_Color_Index_Folder_Font_No", 9)
    dtOption_Color_Index_Folder_Font_Name = lgRegKey.GetValue("dtOption_Color_Index_Folder_Font_Name", "9 Blue")

    dtOption_Color_Index_Folder_Font_R = lgRegKey.GetValue("dtOption_Color_Index_Folder_Font_R", Color.Blue.R)
    dtOption_Color_Index_Folder_Font_G = lgRegKey.GetValue("dtOption_Color_Index_Folder_Font_G", Color.Blue.G)
    dtOption_Color_Index_Folder_Font_B = lgRegKey.GetValue("dtOption_Color_Index_Folder_Font_B", Color.Blue.B)
    dtOption_Color_Index_Folder_Font_A = lgRegKey.GetValue("dtOption_Color_Index_Folder_Font_A", Color.Blue.A)

    ' The file background shares the MistyRose/85 fallback with several font groups, so one number
    ' can appear in more than one group.
    dtOption_Color_Index_File_Back_No = lgRegKey.GetValue("dtOption_Color_Index_File_Back_No", 85)           'MistyRose
    dtOption_Color_Index_File_Back_Name = lgRegKey.GetValue("dtOption_Color_Index_File_Back_Name", "85 MistyRose")

    dtOption_Color_Index_File_Back_R = lgRegKey.GetValue("dtOption_Color_Index_File_Back_R", Color.MistyRose.R)
    dtOption_Color_Index_File_Back_G = lgRegKey.GetValue("dtOption_Color_Index_File_Back_G", Color.MistyRose.G)
    dtOption_Color_Index_File_Back_B = lgRegKey.GetValue("dtOption_Color_Index_File_Back_B", Color.MistyRose.B)
    dtOption_Color_Index_File_Back_A = lgRegKey.GetValue("dtOption_Color_Index_File_Back_A", Color.MistyRose.A)

    dtOption_Color_Index_File_Font_No = lgRegKey.GetValue("dtOption_Color_Index_File_Font_No", 9)
    dtOption_Color_Index_File_Font_Name = lgRegKey.GetValue("dtOption_Color_Index_File_Font_Name", "9 Blue")

    dtOption_Color_Index_File_Font_R = lgRegKey.GetValue("dtOption_Color_Index_File_Font_R", Color.Blue.R)
    dtOption_Color_Index_File_Font_G = lgRegKey.GetValue("dtOption_Color_Index_File_Font_G", Color.Blue.G)
    dtOption_Color_Index_File_Font_B = lgRegKey.GetValue("dtOption_Color_Index_File_Font_B", Color.Blue.B)
    dtOption_Color_Index_File_Font_A = lgRegKey.GetValue("dtOption_Color_Index_File_Font_A", Color.Blue.A)

    ' The delete background defaults to BurlyWood, number 12, and its font to Snow, number 119.
    dtOption_Color_Index_Delete_Back_No = lgRegKey.GetValue("dtOption_Color_Index_Delete_Back_No", 12)        'BurlyWood
    dtOption_Color_Index_Delete_Back_Name = lgRegKey.GetValue("dtOption_Color_Index_Delete_Back_Name", "12 BurlyWood")

    dtOption_Color_Index_Delete_Back_R = lgRegKey.GetValue("dtOption_Color_Index_Delete_Back_R", Color.BurlyWood.R)
    dtOption_Color_Index_Delete_Back_G = lgRegKey.GetValue("dtOption_Color_Index_Delete_Back_G", Color.BurlyWood.G)
    dtOption_Color_Index_Delete_Back_B = lgRegKey.GetValue("dtOption_Color_Index_Delete_Back_B", Color.BurlyWood.B)
    dtOption_Color_Index_Delete_Back_A = lgRegKey.GetValue("dtOption_Color_Index_Delete_Back_A", Color.BurlyWood.A)

    dtOption_Color_Index_Delete_Font_No = lgRegKey.GetValue("dtOption_Color_Index_Delete_Font_No", 119)
    dtOption_Color_Index_Delete_Font_Name = lgRegKey.GetValue("dtOption_Color_Index_Delete_Font_Name", "119 Snow")

    dtOption_Color_Index_Delete_Font_R = lgRegKey.GetValue("dtOption_Color_Index_Delete_Font_R", Color.Snow.R)
    dtOption_Color_Index_Delete_Font_G = lgRegKey.GetValue("dtOption_Color_Index_Delete_Font_G", Color.Snow.G)
    dtOption_Color_Index_Delete_Font_B = lgRegKey.GetValue("dtOption_Color_Index_Delete_Font_B", Color.Snow.B)
    dtOption_Color_Index_Delete_Font_A = lgRegKey.GetValue("dtOption_Color_Index_Delete_Font_A", Color.Snow.A)

    ' The hold background defaults to Silver, number 115, with a MistyRose font.
    dtOption_Color_Index_Hold_Back_No = lgRegKey.GetValue("dtOption_Color_Index_Hold_Back_No", 115)
    dtOption_Color_Index_Hold_Back_Name = lgRegKey.GetValue("dtOption_Color_Index_Hold_Back_Name", "115 Silver")

    dtOption_Color_Index_Hold_Back_R = lgRegKey.GetValue("dtOption_Color_Index_Hold_Back_R", Color.Silver.R)
    dtOption_Color_Index_Hold_Back_G = lgRegKey.GetValue("dtOption_Color_Index_Hold_Back_G", Color.Silver.G)
    dtOption_Color_Index_Hold_Back_B = lgRegKey.GetValue("dtOption_Color_Index_Hold_Back_B", Color.Silver.B)
    dtOption_Color_Index_Hold_Back_A = lgRegKey.GetValue("dtOption_Color_Index_Hold_Back_A", Color.Silver.A)

    dtOption_Color_Index_Hold_Font_No = lgRegKey.GetValue("dtOption_Color_Index_Hold_Font_No", 85)           'MistyRose
    dtOption_Color_Index_Hold_Font_Name = lgRegKey.GetValue("dtOption_Color_Index_Hold_Font_Name", "85 MistyRose")

    dtOption_Color_Index_Hold_Font_R = lgRegKey.GetValue("dtOption_Color_Index_Hold_Font_R", Color.MistyRose.R)
    dtOption_Color_Index_Hold_Font_G = lgRegKey.GetValue("dtOption_Color_Index_Hold_Font_G", Color.MistyRose.G)
    dtOption_Color_Index_Hold_Font_B = lgRegKey.GetValue("dtOption_Color_Index_Hold_Font_B", Color.MistyRose.B)
    dtOption_Color_Index_Hold_Font_A = lgRegKey.GetValue("dtOption_Color_Index_Hold_Font_A", Color.MistyRose.A)

    ' The last two groups, select background and font, default to Gray and MistyRose like the menu
    ' button background and the shortcut button font.
    dtOption_Color_Index_Select_Back_No = lgRegKey.GetValue("dtOption_Color_Index_Select_Back_No", 43)
    dtOption_Color_Index_Select_Back_Name = lgRegKey.GetValue("dtOption_Color_Index_Select_Back_Name", "43 Gray")

    dtOption_Color_Index_Select_Back_R = lgRegKey.GetValue("dtOption_Color_Index_Select_Back_R", Color.Gray.R)
    dtOption_Color_Index_Select_Back_G = lgRegKey.GetValue("dtOption_Color_Index_Select_Back_G", Color.Gray.G)
    dtOption_Color_Index_Select_Back_B = lgRegKey.GetValue("dtOption_Color_Index_Select_Back_B", Color.Gray.B)
    dtOption_Color_Index_Select_Back_A = lgRegKey.GetValue("dtOption_Color_Index_Select_Back_A", Color.Gray.A)

    dtOption_Color_Index_Select_Font_No = lgRegKey.GetValue("dtOption_Color_Index_Select_Font_No", 85)           'MistyRose
    dtOption_Color_Index_Select_Font_Name = lgRegKey.GetValue("dtOption_Color_Index_Select_Font_Name", "85 MistyRose")

    dtOption_Color_Index_Select_Font_R = lgRegKey.GetValue("dtOption_Color_Index_Select_Font_R", Color.MistyRose.R)
    dtOption_Color_Index_Select_Font_G = lgRegKey.GetValue("dtOption_Color_Index_Select_Font_G", Color.MistyRose.G)
    dtOption_Color_Index_Select_Font_B = lgRegKey.GetValue("dtOption_Color_Index_Select_Font_B", Color.MistyRose.B)
    dtOption_Color_Index_Select_Font_A = lgRegKey.GetValue("dtOption_Color_Index_Select_Font_A", Color.MistyRose.A)

    ' The handle is closed only inside the Else branch, because on the missing path there is no
    ' open key.
    lgRegKey.Close()

    End If

    ' FromArgb takes alpha first, then red, green and blue. It raises an ArgumentException if any
    ' component is outside 0 to 255, so an out-of-range value stored by hand stops the load here.
    dtOption_Color_Form_Color = Color.FromArgb(dtOption_Color_Form_Color_A, dtOption_Color_Form_Color_R,
                                               dtOption_Color_Form_Color_G, dtOption_Color_Form_Color_B)

    ' Each remaining Color field is rebuilt the same way from its four stored components. Only the
    ' components are persisted, so these Color fields are valid only after this routine has run.
    dtOption_Color_Form_Font = Color.FromArgb(dtOption_Color_Form_Font_A, dtOption_Color_Form_Font_R,
                                              dtOption_Color_Form_Font_G, dtOption_Color_Form_Font_B)
    dtOption_Color_Menu_Button = Color.FromArgb(dtOption_Color_Menu_Button_A, dtOption_Color_Menu_Button_R,
                                                dtOption_Color_Menu_Button_G, dtOption_Color_Menu_Button_B)

    dtOption_Color_Menu_Button_Font = Color.FromArgb(dtOption_Color_Menu_Button_Font_A, dtOption_Color_Menu_Button_Font_R,
                                                     dtOption_Color_Menu_Button_Font_G, dtOption_Color_Menu_Button_Font_B)

    dtOption_Color_Shcat_Button = Color.FromArgb(dtOption_Color_Shcat_Button_A, dtOption_Color_Shcat_Button_R,
                                                 dtOption_Color_Shcat_Button_G, dtOption_Color_Shcat_Button_B)

    dtOption_Color_Shcat_Button_Font = Color.FromArgb(dtOption_Color_Shcat_Button_Font_A, dtOption_Color_Shcat_Button_Font_R,
                                                      dtOption_Color_Shcat_Button_Font_G, dtOption_Color_Shcat_Button_Font_B)

    ' The index colors are composed in the same way, giving a background and a font color for each
    ' of the folder, file, delete, hold and select groups.
    dtOption_Color_Index_Folder_Back = Color.FromArgb(dtOption_Color_Index_Folder_Back_A, dtOption_Color_Index_Folder_Back_R,
                                                      dtOption_Color_Index_Folder_Back_G, dtOption_Color_Index_Folder_Back_B)

    dtOption_Color_Index_Folder_Font = Color.FromArgb(dtOption_Color_Index_Folder_Font_A, dtOption_Color_Index_Folder_Font_R,
                                                      dtOption_Color_Index_Folder_Font_G, dtOption_Color_Index_Folder_Font_B)

    dtOption_Color_Index_File_Back = Color.FromArgb(dtOption_Color_Index_File_Back_A, dtOption_Color_Index_File_Back_R,
                                                    dtOption_Color_Index_File_Back_G, dtOption_Color_Index_File_Back_B)

    dtOption_Color_Index_File_Font = Color.FromArgb(dtOption_Color_Index_File_Font_A, dtOption_Color_Index_File_Font_R,
                                                    dtOption_Color_Index_File_Font_G, dtOption_Color_Index_File_Font_B)

    dtOption_Color_Index_Delete_Back = Color.FromArgb(dtOption_Color_Index_Delete_Back_A, dtOption_Color_Index_Delete_Back_R,
                                                      dtOption_Color_Index_Delete_Back_G, dtOption_Color_Index_Delete_Back_B)

    dtOption_Color_Index_Delete_Font = Color.FromArgb(dtOption_Color_Index_Delete_Font_A, dtOption_Color_Index_Delete_Font_R,
                                                      dtOption_Color_Index_Delete_Font_G, dtOption_Color_Index_Delete_Font_B)

    dtOption_Color_Index_Hold_Back = Color.FromArgb(dtOption_Color_Index_Hold_Back_A, dtOption_Color_Index_Hold_Back_R,
                                                    dtOption_Color_Index_Hold_Back_G, dtOption_Color_Index_Hold_Back_B)

    dtOption_Color_Index_Hold_Font = Color.FromArgb(dtOption_Color_Index_Hold_Font_A, dtOption_Color_Index_Hold_Font_R,
                                                    dtOption_Color_Index_Hold_Font_G, dtOption_Color_Index_Hold_Font_B)

    dtOption_Color_Index_Select_Back = Color.FromArgb(dtOption_Color_Index_Select_Back_A, dtOption_Color_Index_Select_Back_R,
                                                    dtOption_Color_Index_Select_Back_G, dtOption_Color_Index_Select_Back_B)

    ' The select font is the last composed color; the form background is still overridden by the
    ' Select Case that follows.
    dtOption_Color_Index_Select_Font = Color.FromArgb(dtOption_Color_Index_Select_Font_A, dtOption_Color_Index_Select_Font_R,
                                                    dtOption_Color_Index_Select_Font_G, dtOption_Color_Index_Select_Font_B)

    '+=== 2022/03/28 s
    Select Case dtOption_Select_01

      ' Slot 01 replaces the composed form background with a fixed named color. For example, 2
      ' gives Color.Black whatever R, G, B and A were stored. Values other than 0 to 3 match no
      ' Case and keep the color composed from components. The stored components are not updated,
      ' so Registry_Save writes them back unchanged.
      Case 0
        dtOption_Color_Form_Color = Color.DimGray
      Case 1
        dtOption_Color_Form_Color = Color.Indigo
      Case 2
        dtOption_Color_Form_Color = Color.Black
      Case 3
        dtOption_Color_Form_Color = Color.Navy
    End Select
    '+=== 2022/03/28 e

  End Sub

  ''' <summary>
  ''' Writes every option back to the version-specific option subkey, creating it when absent. It
  ''' stores the same value names that Registry_Input reads, so a save followed by a load
  ''' round-trips each field.
  ''' </summary>
  Public Sub Friend_Module_Registry_Sub_Registry_Save()

    ' The key is opened writable; OpenSubKey returns Nothing if the subkey has not been created
    ' yet.
    Dim lgRegKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Option_OpenSubKey, True)

    If lgRegKey Is Nothing Then
      ' Creates the option subkey, including the version-specific parent, the first time options
      ' are saved for this version and revision.
      lgRegKey = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Option_OpenSubKey)
    End If

    ' The home directory is written as-is, including the literal "Nothing" fallback if no
    ' directory was ever set.
    lgRegKey.SetValue("dtOption_Home_Dir", dtOption_Home_Dir)
    ' All hundred select slots are written, including the two gate slots 00 and 59 that decide
    ' SETUP END on the next start.
    lgRegKey.SetValue("dtOption_Select_00", dtOption_Select_00)
    lgRegKey.SetValue("dtOption_Select_01", dtOption_Select_01)
    lgRegKey.SetValue("dtOption_Select_02", dtOption_Select_02)
    lgRegKey.SetValue("dtOption_Select_03", dtOption_Select_03)
    lgRegKey.SetValue("dtOption_Select_04", dtOption_Select_04)
    lgRegKey.SetValue("dtOption_Select_05", dtOption_Select_05)
    lgRegKey.SetValue("dtOption_Select_06", dtOption_Select_06)
    lgRegKey.SetValue("dtOption_Select_07", dtOption_Select_07)
    lgRegKey.SetValue("dtOption_Select_08", dtOption_Select_08)
    lgRegKey.SetValue("dtOption_Select_09", dtOption_Select_09)

    lgRegKey.SetValue("dtOption_Select_10", dtOption_Select_10)
    lgRegKey.SetValue("dtOption_Select_11", dtOption_Select_11)
    lgRegKey.SetValue("dtOption_Select_12", dtOption_Select_12)
    lgRegKey.SetValue("dtOption_Select_13", dtOption_Select_13)
    lgRegKey.SetValue("dtOption_Select_14", dtOption_Select_14)
    lgRegKey.SetValue("dtOption_Select_15", dtOption_Select_15)
    lgRegKey.SetValue("dtOption_Select_16", dtOption_Select_16)
    lgRegKey.SetValue("dtOption_Select_17", dtOption_Select_17)
    lgRegKey.SetValue("dtOption_Select_18", dtOption_Select_18)
    lgRegKey.SetValue("dtOption_Select_19", dtOption_Select_19)

    lgRegKey.SetValue("dtOption_Select_20", dtOption_Select_20)
    lgRegKey.SetValue("dtOption_Select_21", dtOption_Select_21)
    lgRegKey.SetValue("dtOption_Select_22", dtOption_Select_22)
    lgRegKey.SetValue("dtOption_Select_23", dtOption_Select_23)
    lgRegKey.SetValue("dtOption_Select_24", dtOption_Select_24)
    lgRegKey.SetValue("dtOption_Select_25", dtOption_Select_25)
    lgRegKey.SetValue("dtOption_Select_26", dtOption_Select_26)
    lgRegKey.SetValue("dtOption_Select_27", dtOption_Select_27)
    lgRegKey.SetValue("dtOption_Select_28", dtOption_Select_28)
    lgRegKey.SetValue("dtOption_Select_29", dtOption_Select_29)

    lgRegKey.SetValue("dtOption_Select_30", dtOption_Select_30)
    lgRegKey.SetValue("dtOption_Select_31", dtOption_Select_31)
    lgRegKey.SetValue("dtOption_Select_32", dtOption_Select_32)
    lgRegKey.SetValue("dtOption_Select_33", dtOption_Select_33)
    lgRegKey.SetValue("dtOption_Select_34", dtOption_Select_34)
    lgRegKey.SetValue("dtOption_Select_35", dtOption_Select_35)
    lgRegKey.SetValue("dtOption_Select_36", dtOption_Select_36)
    lgRegKey.SetValue("dtOption_Select_37", dtOption_Select_37)
    lgRegKey.SetValue("dtOption_Select_38", dtOption_Select_38)
    lgRegKey.SetValue("dtOption_Select_39", dtOption_Select_39)

    lgRegKey.SetValue("dtOption_Select_40", dtOption_Select_40)
    lgRegKey.SetValue("dtOption_Select_41", dtOption_Select_41)
    lgRegKey.SetValue("dtOption_Select_42", dtOption_Select_42)
    lgRegKey.SetValue("dtOption_Select_43", dtOption_Select_43)
    ' Slots 44 and 45 are saved like the rest; once written, their non-zero fallbacks no longer
    ' apply.
    lgRegKey.SetValue("dtOption_Select_44", dtOption_Select_44)
    lgRegKey.SetValue("dtOption_Select_45", dtOption_Select_45)
    lgRegKey.SetValue("dtOption_Select_46", dtOption_Select_46)
    lgRegKey.SetValue("dtOption_Select_47", dtOption_Select_47)
    lgRegKey.SetValue("dtOption_Select_48", dtOption_Select_48)
    lgRegKey.SetValue("dtOption_Select_49", dtOption_Select_49)

    lgRegKey.SetValue("dtOption_Select_50", dtOption_Select_50)
    lgRegKey.SetValue("dtOption_Select_51", dtOption_Select_51)
    lgRegKey.SetValue("dtOption_Select_52", dtOption_Select_52)
    lgRegKey.SetValue("dtOption_Select_53", dtOption_Select_53)
    lgRegKey.SetValue("dtOption_Select_54", dtOption_Select_54)
    lgRegKey.SetValue("dtOption_Select_55", dtOption_Select_55)
    lgRegKey.SetValue("dtOption_Select_56", dtOption_Select_56)
    lgRegKey.SetValue("dtOption_Select_57", dtOption_Select_57)
    lgRegKey.SetValue("dtOption_Select_58", dtOption_Select_58)
    lgRegKey.SetValue("dtOption_Select_59", dtOption_Select_59)

    lgRegKey.SetValue("dtOption_Select_60", dtOption_Select_60)
    lgRegKey.SetValue("dtOption_Select_61", dtOption_Select_61)
    lgRegKey.SetValue("dtOption_Select_62", dtOption_Select_62)
    lgRegKey.SetValue("dtOption_Select_63", dtOption_Select_63)
    lgRegKey.SetValue("dtOption_Select_64", dtOption_Select_64)
    lgRegKey.SetValue("dtOption_Select_65", dtOption_Select_65)
    lgRegKey.SetValue("dtOption_Select_66", dtOption_Select_66)
    lgRegKey.SetValue("dtOption_Select_67", dtOption_Select_67)
    lgRegKey.SetValue("dtOption_Select_68", dtOption_Select_68)
    lgRegKey.SetValue("dtOption_Select_69", dtOption_Select_69)

    lgRegKey.SetValue("dtOption_Select_70", dtOption_Select_70)
    lgRegKey.SetValue("dtOption_Select_71", dtOption_Select_71)
    lgRegKey.SetValue("dtOption_Select_72", dtOption_Select_72)
    lgRegKey.SetValue("dtOption_Select_73", dtOption_Select_73)
    lgRegKey.SetValue("dtOption_Select_74", dtOption_Select_74)
    lgRegKey.SetValue("dtOption_Select_75", dtOption_Select_75)
    lgRegKey.SetValue("dtOption_Select_76", dtOption_Select_76)
    lgRegKey.SetValue("dtOption_Select_77", dtOption_Select_77)
    lgRegKey.SetValue("dtOption_Select_78", dtOption_Select_78)
    lgRegKey.SetValue("dtOption_Select_79", dtOption_Select_79)

    lgRegKey.SetValue("dtOption_Select_80", dtOption_Select_80)
    lgRegKey.SetValue("dtOption_Select_81", dtOption_Select_81)
    lgRegKey.SetValue("dtOption_Select_82", dtOption_Select_82)
    lgRegKey.SetValue("dtOption_Select_83", dtOption_Select_83)
    lgRegKey.SetValue("dtOption_Select_84", dtOption_Select_84)
    lgRegKey.SetValue("dtOption_Select_85", dtOption_Select_85)
    lgRegKey.SetValue("dtOption_Select_86", dtOption_Select_86)
    lgRegKey.SetValue("dtOption_Select_87", dtOption_Select_87)
    lgRegKey.SetValue("dtOption_Select_88", dtOption_Select_88)
    lgRegKey.SetValue("dtOption_Select_89", dtOption_Select_89)

    lgRegKey.SetValue("dtOption_Select_90", dtOption_Select_90)
    lgRegKey.SetValue("dtOption_Select_91", dtOption_Select_91)
    lgRegKey.SetValue("dtOption_Select_92", dtOption_Select_92)
    lgRegKey.SetValue("dtOption_Select_93", dtOption_Select_93)
    lgRegKey.SetValue("dtOption_Select_94", dtOption_Select_94)
    lgRegKey.SetValue("dtOption_Select_95", dtOption_Select_95)
    lgRegKey.SetValue("dtOption_Select_96", dtOption_Select_96)
    lgRegKey.SetValue("dtOption_Select_97", dtOption_Select_97)
    lgRegKey.SetValue("dtOption_Select_98", dtOption_Select_98)
    lgRegKey.SetValue("dtOption_Select_99", dtOption_Select_99)

    ' The date strings are saved as they are, empty or not.
    lgRegKey.SetValue("dtOption_Proc_Date", dtOption_Proc_Date)
    lgRegKey.SetValue("dtOption_File_Date", dtOption_File_Date)

    ' The spelling here matches the read in Registry_Input, which a round trip of this option
    ' needs.
    lgRegKey.SetValue("dtOption_Nou_Use_Index_Type", dtOption_Nou_Use_Index_Type)
    lgRegKey.SetValue("dtOption_Non_Use_Width", dtOption_Non_Use_Width)


    lgRegKey.SetValue("dtOption_Non_Use_Color_No", dtOption_Non_Use_Color_No)
    lgRegKey.SetValue("dtOption_Non_Use_Text_No", dtOption_Non_Use_Text_No)
    lgRegKey.SetValue("dtOption_Non_Use_Icon", dtOption_Non_Use_Icon)

    ' Only the number, the name and the four components are saved for each color group. The
    ' composed Color fields are rebuilt from these on the next load, so any change must go through
    ' the components to persist.
    lgRegKey.SetValue("dtOption_Color_Form_Color_No", dtOption_Color_Form_Color_No)
    lgRegKey.SetValue("dtOption_Color_Form_Color_Name", dtOption_Color_Form_Color_Name)
    lgRegKey.SetValue("dtOption_Color_Form_Color_R", dtOption_Color_Form_Color_R)
    lgRegKey.SetValue("dtOption_Color_Form_Color_G", dtOption_Color_Form_Color_G)
    lgRegKey.SetValue("dtOption_Color_Form_Color_B", dtOption_Color_Form_Color_B)
    lgRegKey.SetValue("dtOption_Color_Form_Color_A", dtOption_Color_Form_Color_A)

    lgRegKey.SetValue("dtOption_Color_Form_Font_No", dtOption_Color_Form_Font_No)
    lgRegKey.SetValue("dtOption_Color_Form_Font_Name", dtOption_Color_Form_Font_Name)
    lgRegKey.SetValue("dtOption_Color_Form_Font_R", dtOption_Color_Form_Font_R)
    lgRegKey.SetValue("dtOption_Color_Form_Font_G", dtOption_Color_Form_Font_G)
    lgRegKey.SetValue("dtOption_Color_Form_Font_B", dtOption_Color_Form_Font_B)
    lgRegKey.SetValue("dtOption_Color_Form_Font_A", dtOption_Color_Form_Font_A)

    lgRegKey.SetValue("dtOption_Color_Menu_Button_No", dtOption_Color_Menu_Button_No)
    lgRegKey.SetValue("dtOption_Color_Menu_Button_Name", dtOption_Color_Menu_Button_Name)

    lgRegKey.SetValue("dtOption_Color_Menu_Button_R", dtOption_Color_Menu_Button_R)
    lgRegKey.SetValue("dtOption_Color_Menu_Button_G", dtOption_Color_Menu_Button_G)
    lgRegKey.SetValue("dtOption_Color_Menu_Button_B", dtOption_Color_Menu_Button_B)
    lgRegKey.SetValue("dtOption_Color_Menu_Button_A", dtOption_Color_Menu_Button_A)

    lgRegKey.SetValue("dtOption_Color_Menu_Button_Font_No", dtOption_Color_Menu_Button_Font_No)
    lgRegKey.SetValue("dtOption_Color_Menu_Button_Font_Name", dtOption_Color_Menu_Button_Font_Name)
    lgRegKey.SetValue("dtOption_Color_Menu_Button_Font_R", dtOption_Color_Menu_Button_Font_R)
    lgRegKey.SetValue("dtOption_Color_Menu_Button_Font_G", dtOption_Color_Menu_Button_Font_G)
    lgRegKey.SetValue("dtOption_Color_Menu_Button_Font_B", dtOption_Color_Menu_Button_Font_B)
    lgRegKey.SetValue("dtOption_Color_Menu_Button_Font_A", dtOption_Color_Menu_Button_Font_A)

    lgRegKey.SetValue("dtOption_Color_Shcat_Button_No", dtOption_Color_Shcat_Button_No)
    lgRegKey.SetValue("dtOption_Color_Shcat_Button_Name", dtOption_Color_Shcat_Button_Name)

    lgRegKey.SetValue("dtOption_Color_Shcat_Button_R", dtOption_Color_Shcat_Button_R)
    lgRegKey.SetValue("dtOption_Color_Shcat_Button_G", dtOption_Color_Shcat_Button_G)
    lgRegKey.SetValue("dtOption_Color_Shcat_Button_B", dtOption_Color_Shcat_Button_B)
    lgRegKey.SetValue("dtOption_Color_Shcat_Button_A", dtOption_Color_Shcat_Button_A)

    lgRegKey.SetValue("dtOption_Color_Shcat_Button_Font_No", dtOption_Color_Shcat_Button_Font_No)
    lgRegKey.SetValue("dtOption_Color_Shcat_Button_Font_Name", dtOption_Color_Shcat_Button_Font_Name)
    lgRegKey.SetValue("dtOption_Color_Shcat_Button_Font_R", dtOption_Color_Shcat_Button_Font_R)
    lgRegKey.SetValue("dtOption_Color_Shcat_Button_Font_G", dtOption_Color_Shcat_Button_Font_G)
    lgRegKey.SetValue("dtOption_Color_Shcat_Button_Font_B", dtOption_Color_Shcat_Button_Font_B)
    lgRegKey.SetValue("dtOption_Color_Shcat_Button_Font_A", dtOption_Color_Shcat_Button_Font_A)

    lgRegKey.SetValue("dtOption_Color_Index_Folder_Back_No", dtOption_Color_Index_Folder_Back_No)
    lgRegKey.SetValue("dtOption_Color_Index_Folder_Back_Name", dtOption_Color_Index_Folder_Back_Name)
    lgRegKey.SetValue("dtOption_Color_Index_Folder_Back_R", dtOption_Color_Index_Folder_Back_R)
    lgRegKey.SetValue("dtOption_Color_Index_Folder_Back_G", dtOption_Color_Index_Folder_Back_G)
    lgRegKey.SetValue("dtOption_Color_Index_Folder_Back_B", dtOption_Color_Index_Folder_Back_B)
    lgRegKey.SetValue("dtOption_Color_Index_Folder_Back_A", dtOption_Color_Index_Folder_Back_A)

    lgRegKey.SetValue("dtOption_Color_Index_Folder_Font_No", dtOption_Color_Index_Folder_Font_No)
    lgRegKey.SetValue("dtOption_Color_Index_Folder_Font_Name", dtOption_Color_Index_Folder_Font_Name)
    lgRegKey.SetValue("dtOption_Color_Index_Folder_Font_R", dtOption_Color_Index_Folder_Font_R)
    lgRegKey.SetValue("dtOption_Color_Index_Folder_Font_G", dtOption_Color_Index_Folder_Font_G)
    lgRegKey.SetValue("dtOption_Color_Index_Folder_Font_B", dtOption_Color_Index_Folder_Font_B)
    lgRegKey.SetValue("dtOption_Color_Index_Folder_Font_A", dtOption_Color_Index_Folder_Font_A)

    lgRegKey.SetValue("dtOption_Color_Index_File_Back_No", dtOption_Color_Index_File_Back_No)
    lgRegKey.SetValue("dtOption_Color_Index_File_Back_Name", dtOption_Color_Index_File_Back_Name)
    lgRegKey.SetValue("dtOption_Color_Index_File_Back_R", dtOption_Color_Index_File_Back_R)
    lgRegKey.SetValue("dtOption_Color_Index_File_Back_G", dtOption_Color_Index_File_Back_G)
    lgRegKey.SetValue("dtOption_Color_Index_File_Back_B", dtOption_Color_Index_File_Back_B)
    lgRegKey.SetValue("dtOption_Color_Index_File_Back_A", dtOption_Color_Index_File_Back_A)

    lgRegKey.SetValue("dtOption_Color_Index_File_Font_No", dtOption_Color_Index_File_Font_No)
    lgRegKey.SetValue("dtOption_Color_Index_File_Font_Name", dtOption_Color_Index_File_Font_Name)
    lgRegKey.SetValue("dtOption_Color_Index_File_Font_R", dtOption_Color_Index_File_Font_R)
    lgRegKey.SetValue("dtOption_Color_Index_File_Font_G", dtOption_Color_Index_File_Font_G)
    lgRegKey.SetValue("dtOption_Color_Index_File_Font_B", dtOption_Color_Index_File_Font_B)
    lgRegKey.SetValue("dtOption_Color_Index_File_Font_A", dtOption_Color_Index_File_Font_A)

    lgRegKey.SetValue("dtOption_Color_Index_Delete_Back_No", dtOption_Color_Index_Delete_Back_No)
    lgRegKey.SetValue("dtOption_Color_Index_Delete_Back_Name", dtOption_Color_Index_Delete_Back_Name)
    lgRegKey.SetValue("dtOption_Color_Index_Delete_Back_R", dtOption_Color_Index_Delete_Back_R)
    lgRegKey.SetValue("dtOption_Color_Index_Delete_Back_G", dtOption_Color_Index_Delete_Back_G)
    lgRegKey.SetValue("dtOption_Color_Index_Delete_Back_B", dtOption_Color_Index_Delete_Back_B)
    lgRegKey.SetValue("dtOption_Color_Index_Delete_Back_A", dtOption_Color_Index_Delete_Back_A)

    lgRegKey.SetValue("dtOption_Color_Index_Delete_Font_No", dtOption_Color_Index_Delete_Font_No)
    lgRegKey.SetValue("dtOption_Color_Index_Delete_Font_Name", dtOption_Color_Index_Delete_Font_Name)
    lgRegKey.SetValue("dtOption_Color_Index_Delete_Font_R", dtOption_Color_Index_Delete_Font_R)
    lgRegKey.SetValue("dtOption_Color_Index_Delete_Font_G", dtOption_Color_Index_Delete_Font_G)
    lgRegKey.SetValue("dtOption_Color_Index_Delete_Font_B", dtOption_Color_Index_Delete_Font_B)
    lgRegKey.SetValue("dtOption_Color_Index_Delete_Font_A", dtOption_Color_Index_Delete_Font_A)

    lgRegKey.SetValue("dtOption_Color_Index_Hold_Back_No", dtOption_Color_Index_Hold_Back_No)
    lgRegKey.SetValue("dtOption_Color_Index_Hold_Back_Name", dtOption_Color_Index_Hold_Back_Name)
    lgRegKey.SetValue("dtOption_Color_Index_Hold_Back_R", dtOption_Color_Index_Hold_Back_R)
    lgRegKey.SetValue("dtOption_Color_Index_Hold_Back_G", dtOption_Color_Index_Hold_Back_G)
    lgRegKey.SetValue("dtOption_Color_Index_Hold_Back_B", dtOption_Color_Index_Hold_Back_B)
    lgRegKey.SetValue("dtOption_Color_Index_Hold_Back_A", dtOption_Color_Index_Hold_Back_A)

    lgRegKey.SetValue("dtOption_Color_Index_Hold_Font_No", dtOption_Color_Index_Hold_Font_No)
    lgRegKey.SetValue("dtOption_Color_Index_Hold_Font_Name", dtOption_Color_Index_Hold_Font_Name)
    lgRegKey.SetValue("dtOption_Color_Index_Hold_Font_R", dtOption_Color_Index_Hold_Font_R)
    lgRegKey.SetValue("dtOption_Color_Index_Hold_Font_G", dtOption_Color_Index_Hold_Font_G)
    lgRegKey.SetValue("dtOption_Color_Index_Hold_Font_B", dtOption_Color_Index_Hold_Font_B)
    lgRegKey.SetValue("dtOption_Color_Index_Hold_Font_A", dtOption_Color_Index_Hold_Font_A)

    lgRegKey.SetValue("dtOption_Color_Index_Select_Back_No", dtOption_Color_Index_Select_Back_No)
    lgRegKey.SetValue("dtOption_Color_Index_Select_Back_Name", dtOption_Color_Index_Select_Back_Name)
    lgRegKey.SetValue("dtOption_Color_Index_Select_Back_R", dtOption_Color_Index_Select_Back_R)
    lgRegKey.SetValue("dtOption_Color_Index_Select_Back_G", dtOption_Color_Index_Select_Back_G)
    lgRegKey.SetValue("dtOption_Color_Index_Select_Back_B", dtOption_Color_Index_Select_Back_B)
    lgRegKey.SetValue("dtOption_Color_Index_Select_Back_A", dtOption_Color_Index_Select_Back_A)

    lgRegKey.SetValue("dtOption_Color_Index_Select_Font_No", dtOption_Color_Index_Select_Font_No)
    lgRegKey.SetValue("dtOption_Color_Index_Select_Font_Name", dtOption_Color_Index_Select_Font_Name)
    lgRegKey.SetValue("dtOption_Color_Index_Select_Font_R", dtOption_Color_Index_Select_Font_R)
    lgRegKey.SetValue("dtOption_Color_Index_Select_Font_G", dtOption_Color_Index_Select_Font_G)
    lgRegKey.SetValue("dtOption_Color_Index_Select_Font_B", dtOption_Color_Index_Select_Font_B)
    lgRegKey.SetValue("dtOption_Color_Index_Select_Font_A", dtOption_Color_Index_Select_Font_A)

    ' Releases the handle once every value is written.
    lgRegKey.Close()

  End Sub

End Module
