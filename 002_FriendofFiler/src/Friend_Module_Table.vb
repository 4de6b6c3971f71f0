''' <summary>
''' Holds the program's shared state as public module fields that every form reads and writes
''' without passing arguments: program and registry identity, directory and file names, option
''' values, colour choices, and fixed-size record tables for history, pages, folder entries, index
''' buttons, icons, programs, drives and messages. Each table is an array whose upper bound comes
''' from a matching count field's initial value, taken once when the module's fields are first set
''' up. Folder_Friend_Module_Table_Sub_First_Initilaize fills the colour and width tables and stamps
''' the start time, date strings, user name and host name. Until it runs, dtColor, dtColor_Name and
''' dtFont hold only default values.
''' </summary>
Module Friend_Module_Table
    '*************************************************************************
    '*      Common Table
    '*************************************************************************
    Public dcProgram_Name As String = "Friend_of_Filer"
    ''' <summary>
    ''' Version and revision are kept as two-character text, not numbers, so the leading zero of
    ''' "02" and "00" survives when they are joined into a string; dcProgram_Reg_Version and
    ''' dcProgram_Reg_Revision further down use the same two-character form.
    ''' </summary>
    Public dcProgram_Version As String = "02"
    Public dcProgram_Revision As String = "00"
    ''' <summary>
    ''' The program's own key version and key number start at 1, while the registry-side copies
    ''' dcProgram_Reg_Key_Version and dcProgram_Reg_Key_Number start at 0, so the two pairs differ
    ''' until something assigns the registry-side values.
    ''' </summary>
    Public dcProgram_key_Version As Short = 1
    Public dcProgram_key_Number As Short = 1
    Public dcProgram_Copyright As String = "< Copyright(C) 2021 Sample Works > "
    Public dcProgram_Mail As String = "< mail : info@mail.example >"
    ''' <summary>
    ''' The three prefixes share the same leading text and differ only in the letter after the
    ''' asterisk (I, E, W), so that letter is the one place a message's kind can be read from once
    ''' the prefix is joined to a message.
    ''' </summary>
    Public dcProgram_Msg_Info As String = "Friend of Filer *I "
    Public dcProgram_Msg_Error As String = "Friend of Filer *E "
    Public dcProgram_Msg_Wanig As String = "Friend of Filer *W "
    ''' <summary>
    ''' Declared without an initial value, so it holds Nothing until assigned; the &amp; operator
    ''' treats Nothing as an empty string, so joining it into a message does not throw.
    ''' </summary>
    Public dcProgram_Msg_Title As String

    ''' <summary>
    ''' Nine Short values in three groups of three (Ver, Reg, Lic) for the General, Upgrade and
    ''' Extended uses; this module only gives them initial values and never reads or changes them.
    ''' </summary>
    Public dtProgram_General_use_Ver As Short = 23
    Public dtProgram_General_use_Reg As Short = 4
    Public dtProgram_General_use_Lic As Short = 12
    Public dtProgram_Upgrade_use_Ver As Short = 26
    Public dtProgram_Upgrade_use_Reg As Short = 23
    Public dtProgram_Upgrade_use_Lic As Short = 12
    Public dtProgram_Extended_use_Ver As Short = 7
    Public dtProgram_Extended_use_Reg As Short = 31
    Public dtProgram_Extended_use_Lic As Short = 6

    ''' <summary>
    ''' Record layout for the short-message table dtShort_Data: a one-character status, a position
    ''' and width held as Short, the name of the calling procedure in Coll_Proc, and the message
    ''' text.
    ''' </summary>
    Public Structure DUmmy_dtShort
        Public Status As Char
        Public Top As Short
        Public Left As Short
        Public Width As Short
        Public Coll_Proc As String
        Public Msg As String
    End Structure

    ''' <summary>
    ''' Has exactly the same fields as DUmmy_dtShort but is a separate type, so a DUmmy_dtShort
    ''' record cannot be assigned to a dtTool_Data slot, or the other way round, without copying
    ''' field by field.
    ''' </summary>
    Public Structure DUmmy_dtTool
        Public Status As Char
        Public Top As Short
        Public Left As Short
        Public Width As Short
        Public Coll_Proc As String
        Public Msg As String
    End Structure


    Public dtProgram_Process As Integer
    Public dtProgram_Process_ID As Integer
    Public dcProgram_Proc_Date As String
    ''' <summary>
    ''' A Point field starts at (0, 0) until assigned, so code that reads it before any assignment
    ''' gets the top-left corner rather than an error.
    ''' </summary>
    Public dtProgram_Point As Point

    ''' <summary>
    ''' These subkey strings have no initial value and stay Nothing until assigned; they are kept
    ''' apart from dcProgram_Reg_Key, which holds the base key path.
    ''' </summary>
    Public drProgram_Version_OpenSubKey As String
    Public drProgram_Option_OpenSubKey As String
    Public drProgram_Folder_OpenSubKey As String
    Public drProgram_Cooperation_OpenSubKey As String
    Public dcProgram_YyyyMmDd As String

    ''' <summary>
    ''' The path names no registry hive, so it is relative and has to be opened beneath a root key;
    ''' its last part differs from dcProgram_Name, so changing the program name leaves this key path
    ''' as it is.
    ''' </summary>
    Public dcProgram_Reg_Key As String = "Software\Friend_of_Shortcut"
    Public dcProgram_Reg_Version As String = "00"
    Public dcProgram_Reg_Revision As String = "00"
    Public dcProgram_Reg_Key_Version As Short = 0
    Public dcProgram_Reg_Key_Number As Short = 0
    ''' <summary>
    ''' Holds the eight literal letters yyyymmdd, not a date, until a real value replaces it; any
    ''' code that parses this field as eight digits has to allow for the letters being there.
    ''' </summary>
    Public dcProgram_Reg_Setup_Date As String = "yyyymmdd"
    Public dcProgram_Reg_Mode As String = ""
    Public dcProgram_Folder_Mode As String = ""
    Public dcProgram_Cooperation_Mode As String = ""
    Public dcProgram_key_Status As String = ""
    ''' <summary>
    ''' A single Char that starts as the character zero, paired with dcProgram_Reg_Key_Count, which
    ''' starts at 0.
    ''' </summary>
    Public dcProgram_Reg_Master As Char = "0"
    Public dcProgram_Reg_Master_Key As String = "0000000000"
    Public dcProgram_Reg_Key_Count As Short = 0

    Public dcProgram_Protect_Index_Max_Entry As Short = 15

    ''' <summary>
    ''' Both flags are Short rather than Boolean, so tests compare them with numbers; test mode
    ''' starts at 0 and debug mode at 1.
    ''' </summary>
    Public dcProgram_Test_Mode As Short = 0
    Public dcProgram_Debag_Mode As Short = 1

    Public dcProgram_User_Name As String
    Public dcProgram_Host_Name As String
    Public dcProgram_Mode As String
    Public dcProgram_Proc_Form As String
    Public dcProgram_Proc_Private As String
    Public dcProgram_Proc_PrivateSub As String
    Public dcProgram_Proc_Process_Data As String = ""
    Public dcProgram_Time_Now As Date
    ''' <summary>
    ''' Date.Now here runs when the module's fields are first set up; the initialise routine
    ''' overwrites this field, so before that routine runs it holds the moment the module was first
    ''' touched, and afterwards it holds the time of the call.
    ''' </summary>
    Public dcProgram_Time_Start As Date = Date.Now
    Public dcProgram_Time_ssss As Integer = 0
    Public dcProgram_Time_Msg As String

    ''' <summary>
    ''' Starts with a backslash, like the directory names below, so it can be appended straight to a
    ''' directory path that has no trailing separator.
    ''' </summary>
    Public dcProgram_Help_Filer As String = "\Friend_of_Filer_Help.exe"

    Public dcProgram_Home_Dir As String
    ''' <summary>
    ''' Each *_Dir name in this group starts with a backslash and each matching *_File_Dir field is
    ''' left unset, so a full directory is formed by appending the name to a base directory such as
    ''' dcProgram_Home_Dir; a base that already ends in a backslash would give a doubled separator.
    ''' </summary>
    Public dcProgram_Proc_Dir As String = "\Proc"
    Public dcProgram_Proc_File_Dir As String
    Public dcProgram_Dir_Msg As String
    Public dcProgram_History_Dir As String = "\History"
    Public dcProgram_History_File_Dir As String
    ''' <summary>
    ''' Unlike the directory names around it, this file name has no leading backslash, so joining it
    ''' to dcProgram_History_File_Dir needs a separator added between the two parts.
    ''' </summary>
    Public dcProgram_History_Master_File As String = "History_Master.Param"
    Public dcProgram_History_Master_Path As String
    Public dcProgram_Watcher_Dir As String = "\Watcher"
    Public dcProgram_Watcher_File_Dir As String
    ''' <summary>
    ''' This file name has no leading backslash, while dcProgram_List_File_Name and
    ''' dcProgram_Proc_File_Name further down have one, so the two kinds are joined to a directory
    ''' in different ways.
    ''' </summary>
    Public dcProgram_Icon_File_Name As String = "Friend_of_Shortcut_Lnk.txt"
    Public dcProgram_Image_Dir As String = "\Image"
    Public dcProgram_Image_File_Dir As String
    Public dcProgram_BackUp_Dir As String = "\BackUp"
    Public dcProgram_BackUp_File_Dir As String
    Public dcProgram_BackUp_Dir_Date As String
    Public dcProgram_Temp_Dir As String = "\Temp"
    Public dcProgram_Temp_File_Dir As String
    Public dcProgram_Temp_File As String

    Public dcProgram_List_File_Name As String = "\Friend_of_Shortcut_Add_Index.txt"
    Public dcProgram_Proc_File_Name As String = "\Friend_of_Shortcut_Proc_Index.txt"
    Public dcProgram_Now_Date As String
    Public dcProgram_Now_Time As String
    Public dcProgram_Now_Mode As String

    ''' <summary>
    ''' The mode starts at "N" and the entry count at 0, while each of the twenty data slots below
    ''' starts with text rather than empty.
    ''' </summary>
    Public drCooperation_Mode As Char = "N"
    Public drCooperation_Entry As Short = 0
    ''' <summary>
    ''' Every data slot from 01 to 20 is initialised to the four-letter text "Nothing", not to the
    ''' Nothing keyword; an Is Nothing test on these fields is False, so an unused slot is found by
    ''' comparing with that text.
    ''' </summary>
    Public drCooperation_Data_01 As String = "Nothing"
    Public drCooperation_Data_02 As String = "Nothing"
    Public drCooperation_Data_03 As String = "Nothing"
    Public drCooperation_Data_04 As String = "Nothing"
    Public drCooperation_Data_05 As String = "Nothing"
    Public drCooperation_Data_06 As String = "Nothing"
    Public drCooperation_Data_07 As String = "Nothing"
    Public drCooperation_Data_08 As String = "Nothing"
    Public drCooperation_Data_09 As String = "Nothing"
    Public drCooperation_Data_10 As String = "Nothing"
    Public drCooperation_Data_11 As String = "Nothing"
    Public drCooperation_Data_12 As String = "Nothing"
    Public drCooperation_Data_13 As String = "Nothing"
    Public drCooperation_Data_14 As String = "Nothing"
    Public drCooperation_Data_15 As String = "Nothing"
    Public drCooperation_Data_16 As String = "Nothing"
    Public drCooperation_Data_17 As String = "Nothing"
    Public drCooperation_Data_18 As String = "Nothing"
    Public drCooperation_Data_19 As String = "Nothing"
    Public drCooperation_Data_20 As String = "Nothing"

    ''' <summary>
    ''' The entry count starts at 0, while the five numbered command slots and dcCommand_Cmmand have
    ''' no initial value and are Nothing until assigned.
    ''' </summary>
    Public dcCommand_Entry As Short = 0
    Public dcCommand_Cmmand As String
    Public dcCommand_Cmmand_001 As String
    Public dcCommand_Cmmand_002 As String
    Public dcCommand_Cmmand_003 As String
    Public dcCommand_Cmmand_004 As String
    Public dcCommand_Cmmand_005 As String

    Public dtMode_Option_Select_10 As Integer = 0
    Public dtMode_Option_Select_11 As Integer = 0

    Public dtOption_Form_Status As String
    Public dtOption_Form_Value As Integer
    ''' <summary>
    ''' Unlike most form geometry fields in this module, which are Short, the option form's fields
    ''' are Integer.
    ''' </summary>
    Public dtOption_Form_Top As Integer = 0 ' frmOption Form TOP
    Public dtOption_Form_Left As Integer = 0 ' frmOption Form Left
    Public dtOption_Disply As Integer = 0 ' frmOption Form 表示位置
    Public dtOption_Image_Size As Integer = 0 ' frmOption Form * 2

    ''' <summary>
    ''' The three folder slots and the option home directory start as the text "Nothing", the same
    ''' convention used by the cooperation data slots, so an unset folder is told apart by string
    ''' comparison, not by an Is Nothing test.
    ''' </summary>
    Public dtOption_Folder_01 As String = "Nothing"
    Public dtOption_Folder_02 As String = "Nothing"
    Public dtOption_Folder_03 As String = "Nothing"
    Public dtOption_Home_Dir As String = "Nothing"
    ''' <summary>
    ''' There are 120 numbered settings, 00 through 119, all Integer; most start at 0, and the only
    ''' other starting values are 05 to 08 (50, 59, 68, 300), 13 (36), 39 (10), 44 (1024), 45 (2048)
    ''' and 58 (1).
    ''' </summary>
    Public dtOption_Select_00 As Integer = 0
    Public dtOption_Select_01 As Integer = 0
    Public dtOption_Select_02 As Integer = 0
    Public dtOption_Select_03 As Integer = 0
    Public dtOption_Select_04 As Integer = 0
    ''' <summary>
    ''' With these defaults the window area starts 300 wide and 68 high, with its top at 50 and its
    ''' left edge at 59.
    ''' </summary>
    Public dtOption_Select_05 As Integer = 50 ' window top
    Public dtOption_Select_06 As Integer = 59 ' window Left
    Public dtOption_Select_07 As Integer = 68 ' window aria height
    Public dtOption_Select_08 As Integer = 300 ' window aria width
    Public dtOption_Select_09 As Integer = 0
    Public dtOption_Select_10 As Integer = 0
    Public dtOption_Select_11 As Integer = 0
    Public dtOption_Select_12 As Integer = 0
    Public dtOption_Select_13 As Integer = 36 ' Shortcut Aria Heght Lin Count
    Public dtOption_Select_14 As Integer = 0
    Public dtOption_Select_15 As Integer = 0
    Public dtOption_Select_16 As Integer = 0
    Public dtOption_Select_17 As Integer = 0
    Public dtOption_Select_18 As Integer = 0
    Public dtOption_Select_19 As Integer = 0
    Public dtOption_Select_20 As Integer = 0
    Public dtOption_Select_21 As Integer = 0
    Public dtOption_Select_22 As Integer = 0
    Public dtOption_Select_23 As Integer = 0
    Public dtOption_Select_24 As Integer = 0
    Public dtOption_Select_25 As Integer = 0
    Public dtOption_Select_26 As Integer = 0
    Public dtOption_Select_27 As Integer = 0
    Public dtOption_Select_28 As Integer = 0
    Public dtOption_Select_29 As Integer = 0
    Public dtOption_Select_30 As Integer = 0
    Public dtOption_Select_31 As Integer = 0 ' binary Folder size 0: KB / 1 MB / 1 GB
    Public dtOption_Select_32 As Integer = 0
    Public dtOption_Select_33 As Integer = 0 ' Recorde moving image dir Max and min
    Public dtOption_Select_34 As Integer = 0 ' Recorde moving image dir Max and min
    Public dtOption_Select_35 As Integer = 0 ' Recorde moving image dir Max and min
    Public dtOption_Select_36 As Integer = 0 ' Recorde moving image dir Max and min
    Public dtOption_Select_37 As Integer = 0 ' Recorde moving image dir Max and min
    Public dtOption_Select_38 As Integer = 0
    Public dtOption_Select_39 As Integer = 10 ' title line count
    Public dtOption_Select_40 As Integer = 0 ' Left Menu Top
    Public dtOption_Select_41 As Integer = 0
    Public dtOption_Select_42 As Integer = 0
    Public dtOption_Select_43 As Integer = 0
    ''' <summary>
    ''' Setting 44 starts at 1024 and setting 45 at 2048, twice as much; nothing in this module ties
    ''' the two together, so changing one leaves the other alone.
    ''' </summary>
    Public dtOption_Select_44 As Integer = 1024
    Public dtOption_Select_45 As Integer = 2048
    Public dtOption_Select_46 As Integer = 0
    Public dtOption_Select_47 As Integer = 0
    Public dtOption_Select_48 As Integer = 0
    Public dtOption_Select_49 As Integer = 0
    Public dtOption_Select_50 As Integer = 0
    Public dtOption_Select_51 As Integer = 0
    Public dtOption_Select_52 As Integer = 0
    Public dtOption_Select_53 As Integer = 0
    Public dtOption_Select_54 As Integer = 0
    Public dtOption_Select_55 As Integer = 0
    Public dtOption_Select_56 As Integer = 0
    Public dtOption_Select_57 As Integer = 0
    ''' <summary>
    ''' Setting 58 is the only one from 46 through 119 that does not start at 0.
    ''' </summary>
    Public dtOption_Select_58 As Integer = 1
    Public dtOption_Select_59 As Integer = 0
    Public dtOption_Select_60 As Integer = 0
    Public dtOption_Select_61 As Integer = 0 ' OrganizationNo & FolderNo  Path Vel
    Public dtOption_Select_62 As Integer = 0
    Public dtOption_Select_63 As Integer = 0
    Public dtOption_Select_64 As Integer = 0
    Public dtOption_Select_65 As Integer = 0
    Public dtOption_Select_66 As Integer = 0
    Public dtOption_Select_67 As Integer = 0
    Public dtOption_Select_68 As Integer = 0
    Public dtOption_Select_69 As Integer = 0
    Public dtOption_Select_70 As Integer = 0
    Public dtOption_Select_71 As Integer = 0
    Public dtOption_Select_72 As Integer = 0
    Public dtOption_Select_73 As Integer = 0
    Public dtOption_Select_74 As Integer = 0
    Public dtOption_Select_75 As Integer = 0
    Public dtOption_Select_76 As Integer = 0
    Public dtOption_Select_77 As Integer = 0
    Public dtOption_Select_78 As Integer = 0
    Public dtOption_Select_79 As Integer = 0
    Public dtOption_Select_80 As Integer = 0
    Public dtOption_Select_81 As Integer = 0
    Public dtOption_Select_82 As Integer = 0
    Public dtOption_Select_83 As Integer = 0
    Public dtOption_Select_84 As Integer = 0
    Public dtOption_Select_85 As Integer = 0
    Public dtOption_Select_86 As Integer = 0
    Public dtOption_Select_87 As Integer = 0
    Public dtOption_Select_88 As Integer = 0
    Public dtOption_Select_89 As Integer = 0
    Public dtOption_Select_90 As Integer = 0
    Public dtOption_Select_91 As Integer = 0
    Public dtOption_Select_92 As Integer = 0
    Public dtOption_Select_93 As Integer = 0
    Public dtOption_Select_94 As Integer = 0
    Public dtOption_Select_95 As Integer = 0
    Public dtOption_Select_96 As Integer = 0
    Public dtOption_Select_97 As Integer = 0
    Public dtOption_Select_98 As Integer = 0
    Public dtOption_Select_99 As Integer = 0
    Public dtOption_Select_100 As Integer = 0
    Public dtOption_Select_101 As Integer = 0
    Public dtOption_Select_102 As Integer = 0
    Public dtOption_Select_103 As Integer = 0
    Public dtOption_Select_104 As Integer = 0
    Public dtOption_Select_105 As Integer = 0
    Public dtOption_Select_106 As Integer = 0
    Public dtOption_Select_107 As Integer = 0
    Public dtOption_Select_108 As Integer = 0
    Public dtOption_Select_109 As Integer = 0
    Public dtOption_Select_110 As Integer = 0
    Public dtOption_Select_111 As Integer = 0
    Public dtOption_Select_112 As Integer = 0
    Public dtOption_Select_113 As Integer = 0
    Public dtOption_Select_114 As Integer = 0
    Public dtOption_Select_115 As Integer = 0
    Public dtOption_Select_116 As Integer = 0
    Public dtOption_Select_117 As Integer = 0
    Public dtOption_Select_118 As Integer = 0
    Public dtOption_Select_119 As Integer = 0

    Public dtOption_File_Date As String = ""
    ''' <summary>
    ''' Starts empty and is set by the initialise routine with the pattern yyyyMMdd, which zero-pads
    ''' month and day, so the result is always eight digits; for example month 6, day 3 gives 0603
    ''' in the last four places.
    ''' </summary>
    Public dtOption_Proc_Date As String = ""
    ''' <summary>
    ''' The record type Dummy_Not_Use_Index declared further down has fields with similar names, and
    ''' dtIndex_Not_Use holds one record of that type.
    ''' </summary>
    Public dtOption_Nou_Use_Index_Type As Integer = 0  ' OPTION　設定が違法な場合使用するデータ
    Public dtOption_Non_Use_Width As Integer = 100  ' OPTION　設定が違法な場合使用するデータのWidth
    Public dtOption_Non_Use_Color_No As Integer = 0  ' OPTION　設定が違法な場合使用するデータのBack Color No
    Public dtOption_Non_Use_Text_No As Integer = 0  ' OPTION　設定が違法な場合使用するデータのText
    Public dtOption_Non_Use_Icon As Integer = 0  ' OPTION　設定が違法な場合使用するIcon種別
    Public dtOption_Non_Use_Icon_No As Integer = 0  ' OPTION　設定が違法な場合使用するIcon の No(ABC,Shortcut Image)

    ''' <summary>
    ''' Each colour setting is stored as seven fields: a number that indexes dtColor, a label equal
    ''' to dtColor_Name at that number, the Color itself, and its R, G, B and A channels. For
    ''' example, number 40, label "40 DimGray" and Color.DimGray all match dtColor(40) once the
    ''' table is filled. Changing one of the seven fields without changing the others leaves them
    ''' disagreeing.
    ''' </summary>
    Public dtOption_Color_Form_Color_No As Short = 40
    Public dtOption_Color_Form_Color_Name As String = "40 DimGray"
    Public dtOption_Color_Form_Color As Color = Color.DimGray
    ''' <summary>
    ''' The channel values come from the Color's Byte properties and are widened to Short, so each
    ''' lies between 0 and 255; these initialisers use Color directly, so they are valid before the
    ''' colour table is filled.
    ''' </summary>
    Public dtOption_Color_Form_Color_R As Short = Color.DimGray.R
    Public dtOption_Color_Form_Color_G As Short = Color.DimGray.G
    Public dtOption_Color_Form_Color_B As Short = Color.DimGray.B
    Public dtOption_Color_Form_Color_A As Short = Color.DimGray.A
    ''' <summary>
    ''' The form font uses number 130, label "130 White" and Color.White, which match dtColor(130)
    ''' and dtColor_Name(130).
    ''' </summary>
    Public dtOption_Color_Form_Font_No As Short = 130
    Public dtOption_Color_Form_Font_Name As String = "130 White"
    Public dtOption_Color_Form_Font As Color = Color.White
    Public dtOption_Color_Form_Font_R As Short = Color.White.R
    Public dtOption_Color_Form_Font_G As Short = Color.White.G
    Public dtOption_Color_Form_Font_B As Short = Color.White.B
    Public dtOption_Color_Form_Font_A As Short = Color.White.A
    ''' <summary>
    ''' The menu button background, number 43, Gray, is the same choice as the selected-index
    ''' background further down, so both start with the same colour.
    ''' </summary>
    Public dtOption_Color_Menu_Button_No As Short = 43
    Public dtOption_Color_Menu_Button_Name As String = "43 Gray"
    Public dtOption_Color_Menu_Button As Color = Color.Gray
    Public dtOption_Color_Menu_Button_R As Short = Color.Gray.R
    Public dtOption_Color_Menu_Button_G As Short = Color.Gray.G
    Public dtOption_Color_Menu_Button_B As Short = Color.Gray.B
    Public dtOption_Color_Menu_Button_A As Short = Color.Gray.A
    Public dtOption_Color_Menu_Button_Font_No As Short = 130
    Public dtOption_Color_Menu_Button_Font_Name As String = "130 White"
    Public dtOption_Color_Menu_Button_Font As Color = Color.White
    Public dtOption_Color_Menu_Button_Font_R As Short = Color.White.R
    Public dtOption_Color_Menu_Button_Font_G As Short = Color.White.G
    Public dtOption_Color_Menu_Button_Font_B As Short = Color.White.B
    Public dtOption_Color_Menu_Button_Font_A As Short = Color.White.A
    ''' <summary>
    ''' The Shcat button starts as 73 Maroon with a 50 Ivory font; both numbers match the entries at
    ''' those positions in the colour table.
    ''' </summary>
    Public dtOption_Color_Shcat_Button_No As Short = 73
    Public dtOption_Color_Shcat_Button_Name As String = "73 Maroon"
    Public dtOption_Color_Shcat_Button As Color = Color.Maroon
    Public dtOption_Color_Shcat_Button_R As Short = Color.Maroon.R
    Public dtOption_Color_Shcat_Button_G As Short = Color.Maroon.G
    Public dtOption_Color_Shcat_Button_B As Short = Color.Maroon.B
    Public dtOption_Color_Shcat_Button_A As Short = Color.Maroon.A
    Public dtOption_Color_Shcat_Button_Font_No As Short = 50
    Public dtOption_Color_Shcat_Button_Font_Name As String = "50 Ivory"
    Public dtOption_Color_Shcat_Button_Font As Color = Color.Ivory
    Public dtOption_Color_Shcat_Button_Font_R As Short = Color.Ivory.R
    Public dtOption_Color_Shcat_Button_Font_G As Short = Color.Ivory.G
    Public dtOption_Color_Shcat_Button_Font_B As Short = Color.Ivory.B
    Public dtOption_Color_Shcat_Button_Font_A As Short = Color.Ivory.A
    ''' <summary>
    ''' The group, folder and file font settings all start as 9 Blue; the group has a font setting
    ''' but no background setting in this list.
    ''' </summary>
    Public dtOption_Color_Index_Group_Font_No As Short = 9
    Public dtOption_Color_Index_Group_Font_Name As String = "9 Blue"
    Public dtOption_Color_Index_Group_Font As Color = Color.Blue
    Public dtOption_Color_Index_Group_Font_R As Short = Color.Blue.R
    Public dtOption_Color_Index_Group_Font_G As Short = Color.Blue.G
    Public dtOption_Color_Index_Group_Font_B As Short = Color.Blue.B
    Public dtOption_Color_Index_Group_Font_A As Short = Color.Blue.A
    ''' <summary>
    ''' The folder background, 68 LightYellow, and the file background, 85 MistyRose, start out
    ''' different, so folder and file rows have different default backgrounds.
    ''' </summary>
    Public dtOption_Color_Index_Folder_Back_No As Short = 68
    Public dtOption_Color_Index_Folder_Back_Name As String = "68 LightYellow"
    Public dtOption_Color_Index_Folder_Back As Color = Color.LightYellow
    Public dtOption_Color_Index_Folder_Back_R As Short = Color.LightYellow.R
    Public dtOption_Color_Index_Folder_Back_G As Short = Color.LightYellow.G
    Public dtOption_Color_Index_Folder_Back_B As Short = Color.LightYellow.B
    Public dtOption_Color_Index_Folder_Back_A As Short = Color.LightYellow.A
    Public dtOption_Color_Index_Folder_Font_No As Short = 9
    Public dtOption_Color_Index_Folder_Font_Name As String = "9 Blue"
    Public dtOption_Color_Index_Folder_Font As Color = Color.Blue
    Public dtOption_Color_Index_Folder_Font_R As Short = Color.Blue.R
    Public dtOption_Color_Index_Folder_Font_G As Short = Color.Blue.G
    Public dtOption_Color_Index_Folder_Font_B As Short = Color.Blue.B
    Public dtOption_Color_Index_Folder_Font_A As Short = Color.Blue.A
    Public dtOption_Color_Index_File_Back_No As Short = 85
    Public dtOption_Color_Index_File_Back_Name As String = "85 MistyRose"
    Public dtOption_Color_Index_File_Back As Color = Color.MistyRose
    Public dtOption_Color_Index_File_Back_R As Short = Color.MistyRose.R
    Public dtOption_Color_Index_File_Back_G As Short = Color.MistyRose.G
    Public dtOption_Color_Index_File_Back_B As Short = Color.MistyRose.B
    Public dtOption_Color_Index_File_Back_A As Short = Color.MistyRose.A
    Public dtOption_Color_Index_File_Font_No As Short = 9
    Public dtOption_Color_Index_File_Font_Name As String = "9 Blue"
    Public dtOption_Color_Index_File_Font As Color = Color.Blue
    Public dtOption_Color_Index_File_Font_R As Short = Color.Blue.R
    Public dtOption_Color_Index_File_Font_G As Short = Color.Blue.G
    Public dtOption_Color_Index_File_Font_B As Short = Color.Blue.B
    Public dtOption_Color_Index_File_Font_A As Short = Color.Blue.A
    ''' <summary>
    ''' The delete colours start as 12 BurlyWood with a 119 Snow font; both numbers match the table
    ''' positions filled by the initialise routine.
    ''' </summary>
    Public dtOption_Color_Index_Delete_Back_No As Short = 12
    Public dtOption_Color_Index_Delete_Back_Name As String = "12 BurlyWood"
    Public dtOption_Color_Index_Delete_Back As Color = Color.BurlyWood
    Public dtOption_Color_Index_Delete_Back_R As Short = Color.BurlyWood.R
    Public dtOption_Color_Index_Delete_Back_G As Short = Color.BurlyWood.G
    Public dtOption_Color_Index_Delete_Back_B As Short = Color.BurlyWood.B
    Public dtOption_Color_Index_Delete_Back_A As Short = Color.BurlyWood.A
    Public dtOption_Color_Index_Delete_Font_No As Short = 119
    Public dtOption_Color_Index_Delete_Font_Name As String = "119 Snow"
    Public dtOption_Color_Index_Delete_Font As Color = Color.Snow
    Public dtOption_Color_Index_Delete_Font_R As Short = Color.Snow.R
    Public dtOption_Color_Index_Delete_Font_G As Short = Color.Snow.G
    Public dtOption_Color_Index_Delete_Font_B As Short = Color.Snow.B
    Public dtOption_Color_Index_Delete_Font_A As Short = Color.Snow.A
    ''' <summary>
    ''' The hold font, the file background and the select font all start as 85 MistyRose, so any one
    ''' of those fields can be changed without affecting the other two.
    ''' </summary>
    Public dtOption_Color_Index_Hold_Back_No As Short = 115
    Public dtOption_Color_Index_Hold_Back_Name As String = "115 Silver"
    Public dtOption_Color_Index_Hold_Back As Color = Color.Silver
    Public dtOption_Color_Index_Hold_Back_R As Short = Color.Silver.R
    Public dtOption_Color_Index_Hold_Back_G As Short = Color.Silver.G
    Public dtOption_Color_Index_Hold_Back_B As Short = Color.Silver.B
    Public dtOption_Color_Index_Hold_Back_A As Short = Color.Silver.A
    Public dtOption_Color_Index_Hold_Font_No As Short = 85
    Public dtOption_Color_Index_Hold_Font_Name As String = "85 MistyRose"
    Public dtOption_Color_Index_Hold_Font As Color = Color.MistyRose
    Public dtOption_Color_Index_Hold_Font_R As Short = Color.MistyRose.R
    Public dtOption_Color_Index_Hold_Font_G As Short = Color.MistyRose.G
    Public dtOption_Color_Index_Hold_Font_B As Short = Color.MistyRose.B
    Public dtOption_Color_Index_Hold_Font_A As Short = Color.MistyRose.A
    Public dtOption_Color_Index_Select_Back_No As Short = 43
    Public dtOption_Color_Index_Select_Back_Name As String = "43 Gray"
    Public dtOption_Color_Index_Select_Back As Color = Color.Gray
    Public dtOption_Color_Index_Select_Back_R As Short = Color.Gray.R
    Public dtOption_Color_Index_Select_Back_G As Short = Color.Gray.G
    Public dtOption_Color_Index_Select_Back_B As Short = Color.Gray.B
    Public dtOption_Color_Index_Select_Back_A As Short = Color.Gray.A
    Public dtOption_Color_Index_Select_Font_No As Short = 85
    Public dtOption_Color_Index_Select_Font_Name As String = "85 MistyRose"
    Public dtOption_Color_Index_Select_Font As Color = Color.MistyRose
    Public dtOption_Color_Index_Select_Font_R As Short = Color.MistyRose.R
    Public dtOption_Color_Index_Select_Font_G As Short = Color.MistyRose.G
    Public dtOption_Color_Index_Select_Font_B As Short = Color.MistyRose.B
    Public dtOption_Color_Index_Select_Font_A As Short = Color.MistyRose.A

    ''' <summary>
    ''' These window geometry fields have no initial values, so each Short starts at 0 until
    ''' assigned.
    ''' </summary>
    Public dcWindows_Size_Mode As Short
    Public dcWindows_Maximized_Height As Short
    Public dcWindows_Maximized_Width As Short
    Public dcWindows_Max_Height As Short
    Public dcWindows_Max_Width As Short
    Public dcWindows_Top As Short
    Public dcWindows_Top_020 As Short
    Public dcWindows_Close_Top As Short
    Public dcWindows_Left As Short
    Public dcWindows_Right As Short
    Public dcWindows_Height As Short
    Public dcWindows_Width As Short
    Public dcWindows_Form As String
    Public dcWindows_Request As String
    Public dtWindows_File_Desktop As String
    Public dtWindows_File_My_Documents As String
    Public dsMsgDialog_Msg As String
    Public dsMsgDialog_Anser As String
    Public dsMsgDialog_Mouse_Point As Point

    ''' <summary>
    ''' Log output mode and history file status are single characters that both start as "N".
    ''' </summary>
    Public dcLog_Output_Mode As Char = "N"
    Public dtHistory_File_Status As Char = "N"
    Public dtHistory_Use_Entry As Short = 0
    ''' <summary>
    ''' dtHistory_Proc_Max_Entry (300) is smaller than dtHistory_Max_Entry (400), and only
    ''' dtHistory_Max_Entry sets the size of the history array below.
    ''' </summary>
    Public dtHistory_Proc_Max_Entry As Short = 300
    Public dtHistory_Max_Entry As Short = 400
    Public dtHistory_File_Error As String
    Public dtHistory_Entry As Short
    Public dtHistory_Sort_Entry As Short
    Public dtHistory_File_Count As Short
    Public dtHistory_Data_Count As Short
    Public dtHistory_File_Name As String
    Public dtHistory_File_Path As String
    Public dtHistory_File_Time As Date
    Public dtHistory_Add_Path As String
    ''' <summary>
    ''' One history record holds an access date and time, a one-character type and status, and a
    ''' path; dtHistory_Data_Read and dtHistory_Data_Add below are single records of this type.
    ''' </summary>
    Public Structure Dummy_History_Data
        Public Access_Date As Date
        Public Type As Char
        Public Status As Char
        Public Path As String
    End Structure
    ''' <summary>
    ''' The bounds are worked out once, when the module's fields are first set up: 0 To 400 + 1
    ''' gives 402 slots. Field initialisers run in declaration order, so dtHistory_Max_Entry has to
    ''' stay above this line; if it came later it would still read 0 and the array would get only
    ''' slots 0 and 1. Changing dtHistory_Max_Entry later does not resize the array.
    ''' </summary>
    Public dtHistory_Data(0 To dtHistory_Max_Entry + 1) As Dummy_History_Data
    Public dtHistory_Data_Read As Dummy_History_Data
    Public dtHistory_Data_Add As Dummy_History_Data

    ''' <summary>
    ''' The page top starts at 0, with at most 50 folders per page and at most 200 pages.
    ''' </summary>
    Public dtPage_Top As Short = 0
    Public dtPage_Folder_Max_Entry As Short = 50
    Public dtPage_Max_Entry As Short = 200
    ''' <summary>
    ''' Each page record keeps an entry number, a status, a top position and three folder entry
    ''' numbers (start, ended, stock); the same three appear as the separate
    ''' dtFolder_Start_Folder_Entry, dtFolder_Ended_Folder_Entry and dtFolder_Stock_Folder_Entry
    ''' fields further down.
    ''' </summary>
    Public Structure Dummy_Page
        Public Entry As Short
        Public Status As Char
        Public Top As Short
        Public Folder_Start_Entry As Short
        Public Folder_Ended_Entry As Short
        Public Folder_Stock_Entry As Short
    End Structure
    ''' <summary>
    ''' 0 To 200 + 1 gives 202 page records, sized from dtPage_Max_Entry, which is declared above
    ''' this line.
    ''' </summary>
    Public dtPage(0 To dtPage_Max_Entry + 1) As Dummy_Page
    Public dtPage_Proc_Entry As Short
    Public dtPage_Proc_Log_Entry As Short
    Public dtPage_Height As Short
    Public dtPage_Next_Top As Short
    Public dtPage_Last_Entry As Short
    Public dtPage_Make_Entry As Short

    Public dtPath_Form_Top As Short
    Public dtPath_Form_Left As Short
    Public dtPath_Form_Height As Short
    Public dtPath_Form_Width As Short
    Public dtPath_Form_Image_Width As Short
    Public dtPath_Form_Title As String
    Public dtPath_Form_Hdr As String
    Public dtPath_Form_Mode As String
    Public dtPath_Form_Call_Mode As Char
    Public dtPath_Form_Call_Path As String
    Public dtPath_Form_Call_Dir As String
    Public dtPath_Form_Call_File_Name As String
    Public dtPath_Form_Return As String
    Public dtPath_Form_Sub_Return As String
    ''' <summary>
    ''' The title button mode starts as "O", the same starting character as the fifty
    ''' dtIndex_Form_*_Mode fields further down.
    ''' </summary>
    Public Friend_Filer_Title_Button_Mode As Char = "O"
    Public Friend_Filer_Title_Button_Point As Point

    ''' <summary>
    ''' The folder form's mini mode starts as "S" and its filer mode as the text "Close".
    ''' </summary>
    Public dtFolder_Form_Mini_Mode As Char = "S"
    Public dtFolder_Form_Filer_Mode As String = "Close"
    Public dtFolder_Form_Button_Check As String
    Public dtFolder_Form_Top As Short
    Public dtFolder_Form_Left As Short
    Public dtFolder_Form_Height As Short
    Public dtFolder_Form_Width As Short
    Public dtFolder_Form_Image_Width As Short
    Public dtFolder_Form_Title As String
    Public dtFolder_Form_Hdr As String
    Public dtFolder_Form_Filer_Index_Entry As Short
    Public dtFolder_Form_Filer_Index_Request As Char

    ''' <summary>
    ''' The folder processing mode starts as the text "INIT"; the folder index top starts at 0.
    ''' </summary>
    Public dtFolder_Proc_Mode As String = "INIT"
    Public dtFolder_Top As Short = 0
    ''' <summary>
    ''' Folder limits: 50 index rows, each 32 high, and up to 900 directory entries and 900 data
    ''' entries; all of these fit easily within Short.
    ''' </summary>
    Public dtFolder_Index_Max_Entry As Short = 50
    Public dtFolder_Index_Height As Short = 32
    Public dtFolder_Dir_Max_Entry As Short = 900
    Public dtFolder_Data_Max_Entry As Short = 900
    ''' <summary>
    ''' One folder entry: position and height, one-character ID, sub-ID, status and check fields,
    ''' the full path split into directory, file name, name and Kaku parts, a 64-bit size, update
    ''' and access dates, a line number and button text. The Long size holds file sizes beyond what
    ''' Short or Integer can hold.
    ''' </summary>
    Public Structure Dummy_dtFolder_Data
        Public Entry As Short
        Public Top As Short
        Public Height As Short
        Public ID As Char
        Public Sub_ID As Char
        Public Status As Char
        Public Check As Char
        Public Path As String
        Public Dir As String
        Public Size As Long
        Public File_Name As String
        Public Name As String
        Public File_Kaku As String
        Public UP_Date As Date
        Public Ac_Date As Date
        Public Line As Short
        Public Button_Text As String
    End Structure
    ''' <summary>
    ''' 0 To 900 + 1 gives 902 folder records; dtFolder_Data_Max_Entry is declared above, so its
    ''' value of 900 is already set when this array is created.
    ''' </summary>
    Public dtFolder_Data_Dmy(0 To dtFolder_Data_Max_Entry + 1) As Dummy_dtFolder_Data

    ''' <summary>
    ''' All the index counters start at 0, so code that reads them before any index work finds no
    ''' entries.
    ''' </summary>
    Public dtIndex_Entry As Short = 0
    Public dtIndex_Check_Entry As Short = 0
    Public dtIndex_Resave_Entry As Short = 0
    Public dtIndex_Make_Entry As Short = 0
    Public dtIndex_No As Short = 0
    Public dtIndex_Proc_Entry As Short = 0
    Public dtIndex_Copy_Entry As Short = 0
    Public dtIndex_Proc_00_Entry As Short = 0
    Public dtIndex_Proc_01_Entry As Short = 0
    Public dtIndex_Max_Entry As Short = 50
    ''' <summary>
    ''' One index button record. Size and UP_Date are strings here, while Dummy_dtFolder_Data holds
    ''' them as Long and Date, so moving a value from a folder record into an index record needs a
    ''' conversion to text.
    ''' </summary>
    Public Structure Dummy_Index
        Public Entry As Short
        Public Folder_Entry As Short
        Public Top As Short
        Public Left As Short
        Public Height As Short
        Public Width As Short
        Public Button_Width As Short
        Public Check As Char
        Public Anchor As Char
        Public Mode As Char
        Public Index_Type As Char
        Public Status As Char
        Public ID As Char
        Public Line_Mode As Char
        Public Path As String
        Public Text_Count As Short
        Public Line_Count As Short
        Public Size As String
        Public UP_Date As String
        Public Comment_Line As Char
        Public Fuka_Line As Char
        Public Image_ID As Char
        Public Image_Number As Short
        Public Button_01 As String
        Public Button_02 As String
        Public Button_03 As String
        Public Button_04 As String
        ''' <summary>
        ''' The background (Colro_B_*) and font (Colro_F_*) groups follow the same layout as the
        ''' option colour settings: a number, a label, and the R, G, B and A channels, but no Color
        ''' field, so a Color has to be rebuilt from the channels or looked up by number.
        ''' </summary>
        Public Color_Mode As Char
        Public Colro_B_No As Short
        Public Colro_B_Name As String
        Public Colro_B_R_No As Short
        Public Colro_B_G_No As Short
        Public Colro_B_B_No As Short
        Public Colro_B_A_No As Short
        Public Colro_F_No As Short
        Public Colro_F_Name As String
        Public Colro_F_R_No As Short
        Public Colro_F_G_No As Short
        Public Colro_F_B_No As Short
        Public Colro_F_A_No As Short
    End Structure
    ''' <summary>
    ''' 0 To 50 + 1 gives 52 index records, sized from dtIndex_Max_Entry, which is declared above.
    ''' </summary>
    Public dtIndex(0 To dtIndex_Max_Entry + 1) As Dummy_Index

    ''' <summary>
    ''' Holds the settings for an index whose options are not usable: type, size, text, colour
    ''' number with back and font colours, icon mode and number, and five Image references that stay
    ''' Nothing until assigned.
    ''' </summary>
    Public Structure Dummy_Not_Use_Index
        Public Index_Type As Char
        Public Index_Height As Short
        Public Index_Button_Width As Short
        Public Index_Width As Short
        Public Index_Text_Mode As Char
        Public Index_Text As String
        Public Index_Color_No As Short
        Public Index_Color As Color
        Public Index_Color_Font As Color
        Public Index_Icon_Mode As Char
        Public Index_Icon_Number As Short
        Public Index_Icon_Image As Image
        Public Index_Icon_Image1 As Image
        Public Index_Icon_Image2 As Image
        Public Index_Icon_Image3 As Image
        Public Index_Icon_Image4 As Image
    End Structure

    Public dfIndex_Form_Left As Short = 0
    ''' <summary>
    ''' The control entry starts at 40, while there are fifty numbered mode and entry fields below.
    ''' </summary>
    Public dtIndex_Form_Control_Entry As Short = 40
    ''' <summary>
    ''' Fifty separate fields, 001 to 050, one for each index slot from 1 to 50, all starting as
    ''' "O". They are not an array, so code has to name each field, and raising dtIndex_Max_Entry
    ''' would not add more of them.
    ''' </summary>
    Public dtIndex_Form_001_Mode As Char = "O"
    Public dtIndex_Form_002_Mode As Char = "O"
    Public dtIndex_Form_003_Mode As Char = "O"
    Public dtIndex_Form_004_Mode As Char = "O"
    Public dtIndex_Form_005_Mode As Char = "O"
    Public dtIndex_Form_006_Mode As Char = "O"
    Public dtIndex_Form_007_Mode As Char = "O"
    Public dtIndex_Form_008_Mode As Char = "O"
    Public dtIndex_Form_009_Mode As Char = "O"
    Public dtIndex_Form_010_Mode As Char = "O"
    Public dtIndex_Form_011_Mode As Char = "O"
    Public dtIndex_Form_012_Mode As Char = "O"
    Public dtIndex_Form_013_Mode As Char = "O"
    Public dtIndex_Form_014_Mode As Char = "O"
    Public dtIndex_Form_015_Mode As Char = "O"
    Public dtIndex_Form_016_Mode As Char = "O"
    Public dtIndex_Form_017_Mode As Char = "O"
    Public dtIndex_Form_018_Mode As Char = "O"
    Public dtIndex_Form_019_Mode As Char = "O"
    Public dtIndex_Form_020_Mode As Char = "O"
    Public dtIndex_Form_021_Mode As Char = "O"
    Public dtIndex_Form_022_Mode As Char = "O"
    Public dtIndex_Form_023_Mode As Char = "O"
    Public dtIndex_Form_024_Mode As Char = "O"
    Public dtIndex_Form_025_Mode As Char = "O"
    Public dtIndex_Form_026_Mode As Char = "O"
    Public dtIndex_Form_027_Mode As Char = "O"
    Public dtIndex_Form_028_Mode As Char = "O"
    Public dtIndex_Form_029_Mode As Char = "O"
    Public dtIndex_Form_030_Mode As Char = "O"
    Public dtIndex_Form_031_Mode As Char = "O"
    Public dtIndex_Form_032_Mode As Char = "O"
    Public dtIndex_Form_033_Mode As Char = "O"
    Public dtIndex_Form_034_Mode As Char = "O"
    Public dtIndex_Form_035_Mode As Char = "O"
    Public dtIndex_Form_036_Mode As Char = "O"
    Public dtIndex_Form_037_Mode As Char = "O"
    Public dtIndex_Form_038_Mode As Char = "O"
    Public dtIndex_Form_039_Mode As Char = "O"
    Public dtIndex_Form_040_Mode As Char = "O"
    Public dtIndex_Form_041_Mode As Char = "O"
    Public dtIndex_Form_042_Mode As Char = "O"
    Public dtIndex_Form_043_Mode As Char = "O"
    Public dtIndex_Form_044_Mode As Char = "O"
    Public dtIndex_Form_045_Mode As Char = "O"
    Public dtIndex_Form_046_Mode As Char = "O"
    Public dtIndex_Form_047_Mode As Char = "O"
    Public dtIndex_Form_048_Mode As Char = "O"
    Public dtIndex_Form_049_Mode As Char = "O"
    Public dtIndex_Form_050_Mode As Char = "O"
    Public dtFolder_Test_Path As String
    Public dtFolder_Text_LenB As Short

    Public dtFolder_Entry As Short
    Public dtFolder_Proc_Entry As Short
    Public dtFolder_Loop_Entry As Short
    Public dtFolder_Height As Short
    Public dtFolder_Next_Top As Short
    Public dtFolder_Last_Entry As Short
    Public dtFolder_Index_Entry As Short
    Public dtFolder_Index_Start_Entry As Short
    Public dtFolder_Index_Ended_Entry As Short
    Public dtFolder_Folder_Top As Short
    Public dtFolder_Folder_Left As Short
    Public dtFolder_Folder_Height As Short
    Public dtFolder_Folder_Width As Short
    Public dtFolder_Folder_Button_Width As Short
    Public dtFolder_Folder_Update As String
    Public dtFolder_Text_Count As Short
    Public dtFolder_Call_Mode As Char
    Public dtFolder_Call_Check_Path As String
    Public dtFolder_Call_Path As String
    Public dtFolder_Call_Dir As String
    Public dtFolder_Call_File_Name As String
    Public dtFolder_Call_Path_Text As String
    Public dtFolder_Index_Top As Short
    Public dtFolder_Index_Top_Next As Short
    Public dtFolder_Index_Disply_Height As Short
    Public dtFolder_Index_Button_Width As Short
    Public dtFolder_Index_Width As Short
    Public dtFolder_Index_Text_Count As Short
    Public dtFolder_Index_Left As Short

    ''' <summary>
    ''' These three fields hold the same start, ended and stock values that each Dummy_Page record
    ''' stores, but for the folder being worked on.
    ''' </summary>
    Public dtFolder_Start_Folder_Entry As Short
    Public dtFolder_Ended_Folder_Entry As Short
    Public dtFolder_Stock_Folder_Entry As Short
    Public dtFolder_Control_Reqest As Char
    Public dtFolder_Dir_Status As Char
    Public dtFolder_Dir_Entry As Short
    Public dtFolder_Dir_Start_Entry As Short
    Public dtFolder_Dir_Ended_Entry As Short
    Public dtFolder_File_Status As Char
    Public dtFolder_File_Entry As Short
    Public dtFolder_File_Start_Entry As Short
    Public dtFolder_File_Ended_Entry As Short
    Public dtFolder_Data_Status As Char
    Public dtFolder_Data_Start_Entry As Short
    Public dtFolder_Data_Ended_Entry As Short
    Public dtFolder_Data_Check_Entry As Short
    ''' <summary>
    ''' Unlike dtFolder_Dir_Max_Entry and dtFolder_Data_Max_Entry, which start at 900, this limit
    ''' has no initial value and starts at 0.
    ''' </summary>
    Public dtFolder_File_Max_Entry As Short

    ''' <summary>
    ''' Single folder records that start with every field at its default (0, Nothing, a zero
    ''' character, or the minimum Date).
    ''' </summary>
    Public dtFolder_00_Dmy As Dummy_dtFolder_Data
    Public dtFolder_Param As Dummy_dtFolder_Data

    Public dtFile_ReName_Index_Top As Short
    Public dtFile_ReName_Index_Left As Short
    Public dtFile_ReName_Index_Width As Short
    Public dtFile_ReName_Index_Height As Short

    Public dtFile_Call_Reqest As String
    Public dtFile_Call_Reqest_Msg As String
    Public dtFile_Call_Index_ID As Char
    Public dtFile_Call_Folder_Entry As Short
    Public dtFile_Call_Paste_Dir As String
    Public dtFile_Call_ReName_File_Name As String

    ''' <summary>
    ''' File operations keep three parallel name sets, Org, BackUp and Copy, each split into path,
    ''' directory, file name, name and Kaku; the Copy set also carries a numbered name, a counter,
    ''' an entry and a check character.
    ''' </summary>
    Public dtFile_Access_Mode As String
    Public dtFile_IO_Status As Char
    Public dtFile_IO_Error As String
    Public dtFile_Org_Path As String
    Public dtFile_Org_Dir As String
    Public dtFile_Org_File_Name As String
    Public dtFile_Org_Name As String
    Public dtFile_Org_Kaku As String
    Public dtFile_BackUp_Path As String
    Public dtFile_BackUp_Dir As String
    Public dtFile_BackUp_File_Name As String
    Public dtFile_BackUp_Name As String
    Public dtFile_BackUp_Kaku As String
    Public dtFile_Copy_Path As String
    Public dtFile_Copy_Dir As String
    Public dtFile_Copy_File_Name As String
    Public dtFile_Copy_Name As String
    Public dtFile_Copy_Name_NO As String
    Public dtFile_Copy_Kaku As String
    Public dtFile_Copy_Entry As Short
    Public dtFile_Copy_NO As Short
    Public dtFile_Copy_Check As Char
    Public dtFile_ReName_File_Name As String
    Public dtFile_Folder As Dummy_dtFolder_Data

    Public dtIndex_DROP_Entry As Short
    Public dtIndex_Last_Entry As Short
    Public dtIndex_Param As Dummy_Index
    ''' <summary>
    ''' Declared without an initialiser, so every field starts at its default; dtIndex_Not_Use is
    ''' the single record of Dummy_Not_Use_Index.
    ''' </summary>
    Public dtIndex_Init As Dummy_Index
    Public dtIndex_Not_Use As Dummy_Not_Use_Index

    Public dtIndex_Form_Top As Short
    Public dtIndex_Form_Mod As String
    Public dtIndex_Form_Proc_Mode As String
    ''' <summary>
    ''' Fifty Short fields, 001 to 050, one per index slot, paired by number with the
    ''' dtIndex_Form_*_Mode fields above; each starts at 0.
    ''' </summary>
    Public dtIndex_Form_001_Entry As Short
    Public dtIndex_Form_002_Entry As Short
    Public dtIndex_Form_003_Entry As Short
    Public dtIndex_Form_004_Entry As Short
    Public dtIndex_Form_005_Entry As Short
    Public dtIndex_Form_006_Entry As Short
    Public dtIndex_Form_007_Entry As Short
    Public dtIndex_Form_008_Entry As Short
    Public dtIndex_Form_009_Entry As Short
    Public dtIndex_Form_010_Entry As Short
    Public dtIndex_Form_011_Entry As Short
    Public dtIndex_Form_012_Entry As Short
    Public dtIndex_Form_013_Entry As Short
    Public dtIndex_Form_014_Entry As Short
    Public dtIndex_Form_015_Entry As Short
    Public dtIndex_Form_016_Entry As Short
    Public dtIndex_Form_017_Entry As Short
    Public dtIndex_Form_018_Entry As Short
    Public dtIndex_Form_019_Entry As Short
    Public dtIndex_Form_020_Entry As Short
    Public dtIndex_Form_021_Entry As Short
    Public dtIndex_Form_022_Entry As Short
    Public dtIndex_Form_023_Entry As Short
    Public dtIndex_Form_024_Entry As Short
    Public dtIndex_Form_025_Entry As Short
    Public dtIndex_Form_026_Entry As Short
    Public dtIndex_Form_027_Entry As Short
    Public dtIndex_Form_028_Entry As Short
    Public dtIndex_Form_029_Entry As Short
    Public dtIndex_Form_030_Entry As Short
    Public dtIndex_Form_031_Entry As Short
    Public dtIndex_Form_032_Entry As Short
    Public dtIndex_Form_033_Entry As Short
    Public dtIndex_Form_034_Entry As Short
    Public dtIndex_Form_035_Entry As Short
    Public dtIndex_Form_036_Entry As Short
    Public dtIndex_Form_037_Entry As Short
    Public dtIndex_Form_038_Entry As Short
    Public dtIndex_Form_039_Entry As Short
    Public dtIndex_Form_040_Entry As Short
    Public dtIndex_Form_041_Entry As Short
    Public dtIndex_Form_042_Entry As Short
    Public dtIndex_Form_043_Entry As Short
    Public dtIndex_Form_044_Entry As Short
    Public dtIndex_Form_045_Entry As Short
    Public dtIndex_Form_046_Entry As Short
    Public dtIndex_Form_047_Entry As Short
    Public dtIndex_Form_048_Entry As Short
    Public dtIndex_Form_049_Entry As Short
    Public dtIndex_Form_050_Entry As Short

    Public dtParam_Read_List As Short
    Public dtParam_Read_Group As Short
    Public dtParam_Check_Error As Short
    Public dtParam_Data_Anchor As Char
    Public dtParam_Data_Path As String
    ''' <summary>
    ''' Of the parameter fields, only the make mode has an initial value (0); the others start at
    ''' their defaults.
    ''' </summary>
    Public dtParam_Make_Mode As Short = 0

    Public dtDrop_Index_Entry As Short
    Public dtDrop_Index_Status As Char
    Public dtDrop_Index_Mode As Char
    Public dtDrop_Index_Path As String

    ''' <summary>
    ''' One drive record: name, status character, format, type and volume text, and free space as a
    ''' Long.
    ''' </summary>
    Public Structure Dummy_Use_Drive
        Public Name As String
        Public Status As Char
        Public Format As String
        Public Type As String
        Public Volume As String
        Public Spase As Long
    End Structure
    ''' <summary>
    ''' The drive table has a fixed upper bound of 40, so it holds 41 slots and, unlike the other
    ''' tables, is not sized from a count field; dtDrive_Entry starts at 0.
    ''' </summary>
    Public dtDrive(0 To 40) As Dummy_Use_Drive
    Public dtDrive_Entry As Short = 0
    Public dtDrive_List_Entry As Short

    Public dtMain_Form_Top As Short
    Public dtMain_Form_Left As Short
    Public dfMain_Form_Height As Short
    Public dtMain_Form_Width As Short
    ''' <summary>
    ''' The main form mode starts as the text "PROC" and its return value as "TERM".
    ''' </summary>
    Public dtMain_Form_Mode As String = "PROC"
    Public dtMain_Form_Return As String = "TERM"

    Public dtETC_Text_Count As Short
    Public dtETC_Text_Width As Short
    Public dtMsgForm_Proc_Mode As String = ""
    Public dtMsgForm_Proc_Msg As String
    Public dtMsgForm_Proc_Msg_Control As Short

    ''' <summary>
    ''' The short-message queue counter starts at 0 and the wait state at "I"; its size comes from
    ''' dtShort_Msg_Max_Entry (30).
    ''' </summary>
    Public dtShort_Mag_Entry As Short = 0
    Public dtShort_Mag_Mode As String
    Public dtShort_Wait As Char = "I"
    Public dtShort_Msg_Max_Entry As Short = 30
    Public dtShort_Mag_Top As Short
    Public dtShort_Msg_Left As Short
    Public dtShort_Msg_Width As Short
    Public dtShort_Msg_Call_Proc As String
    Public dtShort_Mag As String
    Public dtShort_Mag_Time As Integer
    Public dtShort_Mag_Wait_Timer As Integer
    Public dtShort_Msg_Loop As Short
    ''' <summary>
    ''' 0 To 30 + 1 gives 32 short-message records; dtShort_Msg_Max_Entry has to stay declared above
    ''' this line so that it already holds 30 when the array is created.
    ''' </summary>
    Public dtShort_Data(0 To dtShort_Msg_Max_Entry + 1) As DUmmy_dtShort

    ''' <summary>
    ''' Both tool message times start at 500.
    ''' </summary>
    Public dtTool_Mag_Interval_Time As Integer = 500
    Public dtTool_Mag_Check_Time As Integer = 500
    Public dtTool_Mouse_Point As Point
    Public dtTool_Mouse_Select As String
    ''' <summary>
    ''' Holds a reference to a mouse event's arguments; it is Nothing until assigned, so reading its
    ''' Button or Location first would throw.
    ''' </summary>
    Public dtTool_Button As MouseEventArgs
    Public dtTool_Mag_Entry As Short = 0
    Public dtTool_Mag_Mode As String
    Public dtTool_Wait As Char = "I"
    Public dtTool_Msg_Max_Entry As Short = 5
    Public dtTool_Mag_Top As Short
    Public dtTool_Msg_Left As Short
    Public dtTool_Msg_Width As Short
    Public dtTool_Msg_Call_Proc As String
    Public dtTool_Mag As String
    Public dtTool_Mag_Time As Integer
    Public dtTool_Mag_Wait_Timer As Integer
    Public dtTool_Msg_Loop As Short
    ''' <summary>
    ''' 0 To 5 + 1 gives only 7 tool message records, far fewer than the 32 short-message records,
    ''' even though the two record types have the same fields.
    ''' </summary>
    Public dtTool_Data(0 To dtTool_Msg_Max_Entry + 1) As DUmmy_dtTool

    Public dtLeft_Form_Proc_Mode As Char = "N"
    Public dtLeft_Form_Req_Top As Short
    Public dtLeft_Form_Req_Left As Short
    Public dtLeft_Form_Max_Entry As Short = 15
    Public dtLeft_Form_Req_Menu_Entry As Short
    Public dtLeft_Form_Call_Width As Short
    Public dtLeft_Form_Height As Short
    Public dtLeft_Form_Width As Short
    Public dtLeft_Form_Entry As Short
    Public dtLeft_Form_Select As Short
    Public dtLeft_Form_Title As String
    ''' <summary>
    ''' The left and right menu tables use 0 To Max_Entry with no spare slot, giving 16 slots each,
    ''' so a loop up to Max_Entry inclusive stays in bounds but index Max_Entry + 1 is out of range.
    ''' </summary>
    Public dtLeft_Form_Menu(0 To dtLeft_Form_Max_Entry) As String
    Public dtLeft_Form_Image(0 To dtLeft_Form_Max_Entry) As Short
    Public dtRight_Form_Proc_Mode As Char = "N"
    Public dtRight_Form_Req_Top As Short
    Public dtRight_Form_Req_Left As Short
    Public dtRight_Form_Max_Entry As Short = 15
    Public dtRight_Form_Req_Menu_Entry As Short
    ''' <summary>
    ''' The right menu entry count starts at 3, while the left menu has no starting count.
    ''' </summary>
    Public dtRight_Form_Menu_Entry As Short = 3
    Public dtRight_Form_Call_Title As String
    Public dtRight_Form_Call_Width As Short
    Public dtRight_Form_Call_Left As Short
    Public dtRight_Form_Call_Top As Short
    Public dtRight_Form_Call_ID As Char
    Public dtRight_Form_Height As Short
    Public dtRight_Form_Width As Short
    Public dtRight_Form_Entry As Short
    Public dtRight_Form_Select As Short
    Public dtRight_Form_Menu(0 To dtRight_Form_Max_Entry) As String
    Public dtRight_Form_Image(0 To dtRight_Form_Max_Entry) As Short

    ''' <summary>
    ''' The colour form status starts as "TERM"; its input, output and select colour sets below have
    ''' no initial values, so each Color field starts as Color.Empty.
    ''' </summary>
    Public dtColor_Form_Status As String = "TERM"
    Public dtColor_Form_Top As Short
    Public dtColor_Form_Left As Short
    Public dtColor_Form_Call_Left As Short
    Public dtColor_Form_Select_Mode As Short
    Public dtColor_Form_Return As Short
    Public dtColor_Form_Color_Title As String
    Public dtColor_Form_Input_Back_Color As Color
    Public dtColor_Form_Input_Back_Color_No As Short
    Public dtColor_Form_Input_Back_Color_Name As String
    Public dtColor_Form_Input_Back_Color_R As Short
    Public dtColor_Form_Input_Back_Color_G As Short
    Public dtColor_Form_Input_Back_Color_B As Short
    Public dtColor_Form_Input_Back_Color_A As Short
    Public dtColor_Form_Input_Font_Color_No As Short
    Public dtColor_Form_Input_Font_Color_Name As String
    Public dtColor_Form_Input_Font_Color As Color
    Public dtColor_Form_Input_Font_Color_R As Short
    Public dtColor_Form_Input_Font_Color_G As Short
    Public dtColor_Form_Input_Font_Color_B As Short
    Public dtColor_Form_Input_Font_Color_A As Short
    Public dtColor_Form_Output_Back_Color As Color
    Public dtColor_Form_Output_Back_Color_No As Short
    Public dtColor_Form_Output_Back_Color_Name As String
    Public dtColor_Form_Output_Back_Color_R As Short
    Public dtColor_Form_Output_Back_Color_G As Short
    Public dtColor_Form_Output_Back_Color_B As Short
    Public dtColor_Form_Output_Back_Color_A As Short
    Public dtColor_Form_Output_Font_Color_No As Short
    Public dtColor_Form_Output_Font_Color_Name As String
    Public dtColor_Form_Output_Font_Color As Color
    Public dtColor_Form_Output_Font_Color_R As Short
    Public dtColor_Form_Output_Font_Color_G As Short
    Public dtColor_Form_Output_Font_Color_B As Short
    Public dtColor_Form_Output_Font_Color_A As Short
    ''' <summary>
    ''' The select set adds a ComboBox value and separate status values for the background and the
    ''' font, in addition to the same number, label, Color and channel layout as the input and
    ''' output sets.
    ''' </summary>
    Public dtColor_Form_Select_ComboBox As Short
    Public dtColor_Form_Select_Back_Color_Status As Short
    Public dtColor_Form_Select_Back_Color_No As Short
    Public dtColor_Form_Select_Back_Color_Name As String
    Public dtColor_Form_Select_Back_Color As Color
    Public dtColor_Form_Select_Back_Color_R As Short
    Public dtColor_Form_Select_Back_Color_G As Short
    Public dtColor_Form_Select_Back_Color_B As Short
    Public dtColor_Form_Select_Back_Color_A As Short
    Public dtColor_Form_Select_Font_Color_Status As Short
    Public dtColor_Form_Select_Font_Color_No As Short
    Public dtColor_Form_Select_Font_Color_Name As String
    Public dtColor_Form_Select_Font_Color As Color
    Public dtColor_Form_Select_Font_Color_R As Short
    Public dtColor_Form_Select_Font_Color_G As Short
    Public dtColor_Form_Select_Font_Color_B As Short
    Public dtColor_Form_Select_Font_Color_A As Short

    ''' <summary>
    ''' A long run of spaces; Left or Mid on it gives padding of any length up to its size, and
    ''' asking for more returns only the spaces it holds, so wider padding means lengthening this
    ''' literal.
    ''' </summary>
    Public dtButton_Space As String = "                                                                                                              "
    Public dtButton_Text_ORG As String
    Public dtButton_Text_CAT As String
    Public dtButton_Text_Right As String
    Public dtButton_Text_LenB As Short
    Public dtButton_Text_File_Len As Short
    Public dtButton_Text_Dir_Len As Short
    Public dtButton_Text_File_LenB As Short
    Public dtButton_Text_Dir_LenB As Short
    Public dtButton_Text_Value As Short
    Public dtButton_Text_ORG_Len As Short
    Public dtButton_Text_ORG_LenB As Short
    Public dtButton_Text_CAT_Len As Short
    Public dtButton_Text_CAT_LenB As Short
    Public dtButton_Text_SET_Len As Short
    Public dtButton_Text_SET_LenB As Short
    Public dtButton_Text As String
    Public dtButton_Update As String
    Public dtButton_Update_ORG As String
    Public dtButton_Update_ORG_Len As Short
    Public dtButton_Update_ORG_LenB As Short

    ''' <summary>
    ''' dtFont_Dara_Max_Entry is 59, so the table below has slots 0 to 60; the initialise routine
    ''' fills slots 0 to 59, and slot 60 keeps zeros in every field.
    ''' </summary>
    Public dtFont_Dara_Max_Entry As Short = 59
    ''' <summary>
    ''' One row of the width table: a width and three Short values named for the sizes 090, 095 and
    ''' 100.
    ''' </summary>
    Public Structure Dmy_Index_Data
        Public Width As Short
        Public Font_090 As Short
        Public Font_095 As Short
        Public Font_100 As Short
    End Structure
    Public dtFont(0 To dtFont_Dara_Max_Entry + 1) As Dmy_Index_Data
    Public dtFont_Dara_Entry As Short

    Public dtIcon_Form_Top As Short
    Public dtIcon_Form_Left As Short
    Public dtIcon_Form_Call_Top As Short
    Public dtIcon_Form_Call_Left As Short
    Public dtIcon_Form_Call_Width As Short
    Public dtIcon_Form_Index_Type As Char
    Public dtIcon_Form_Select_Entry As Short
    Public dtIcon_Form_Return_Status As Short
    Public dtIcon_Form_Select_Type As Char

    Public dtHelpForm_Mode As String
    ''' <summary>
    ''' The help form's starting placement and size are fixed numbers: top 22, left 1000, height 780
    ''' and width 960.
    ''' </summary>
    Public piHelpForm_TopOpen As Short = 22
    Public piHelpForm_LeftOpen As Short = 1000
    Public piHelpForm_Height As Short = 780
    Public piHelpForm_Width As Short = 960
    Public dtLoadlin_Form_Mode As Char

    Public dtControl_Dbbag_Form As Char
    Public dtControl_Debag_Index_Entry As Short
    Public dtControl_Debag_Entry As Short
    Public dtControl_Debag_List As String

    Public dtIcon_Folder_Entry As Short = 0
    ''' <summary>
    ''' 0 To 44 + 6 gives 51 folder icon slots, six more than the last entry number.
    ''' </summary>
    Public dtIcon_Folder_Last_Entry As Short = 44
    Public Structure Icon_Folder
        Public Name As String
        Public Image As Image
    End Structure
    Public dtIcon_Folder(0 To dtIcon_Folder_Last_Entry + 6) As Icon_Folder

    ''' <summary>
    ''' The letter string holds 26 characters, matching dtIcon_ABC_Last_Entry; the table has slots 0
    ''' to 27, so slots 1 to 26 can each take one letter and slots 0 and 27 are spare.
    ''' </summary>
    Public dtIcon_ABC_Entry As Short = 0
    Public dtIcon_ABC_Last_Entry As Short = 26
    Public dtIcon_ABC_Name_Char As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Public Structure Icon_ABC
        Public Name As Char
        Public Image As Image
    End Structure
    Public dtIcon_ABC(0 To dtIcon_ABC_Last_Entry + 1) As Icon_ABC
    Public dtABC_Icon_Kaku As String
    Public dtABC_Icon_Kaku_ID As Char
    Public dtABC_Icon_Type As Char
    Public dtABC_Icon_Number As Short

    ''' <summary>
    ''' One icon image record: entry number, status and type characters, name, plural name, Kaku,
    ''' path, an Image reference that is Nothing until loaded, and the number of the image entry it
    ''' uses.
    ''' </summary>
    Public Structure Icon_Image
        Public Entry As Short
        Public Status As Char
        Public Type As Char
        Public Name As String
        Public Names As String
        Public Kaku As String
        Public Path As String
        Public Image As Image
        Public Image_Entry As Short
    End Structure
    Public dtIcon_Image_Entry As Short = 0
    Public dtIcon_Image_Make_Entry As Short = 0
    Public dtIcon_Image_Last_Entry As Short = 100
    ''' <summary>
    ''' dtIcon_Image_Last_Entry (100) plus one gives slots 0 to 101, and dtImage below is sized the
    ''' same way from dtImage_Max_Entry.
    ''' </summary>
    Public dtIcon_Image(0 To dtIcon_Image_Last_Entry + 1) As Icon_Image

    Public dtImage_Max_Entry As Short = 100
    Public Structure Dmy_Image
        Public Entry As Short
        Public Name As Char
        Public Image As Image
    End Structure
    Public dtImage(0 To dtImage_Max_Entry + 1) As Dmy_Image
    Public dtImage_Entry As Short
    Public dtImage_Last_Entry As Short

    Public dtParg_Icon_Kaku As String
    Public dtParg_Icon_Name As String
    Public dtParg_Icon_ID As Char
    Public dtParg_Icon_Retuen As Char
    Public dtParg_Icon_Type As Char
    Public dtParg_Icon_Number As Short
    Public dtParg_Icon_Entry As Short
    Public dtParg_Icon_Last_Entry As Short
    ''' <summary>
    ''' The program icon limit is 300; the table below has slots 0 to 301.
    ''' </summary>
    Public dtParg_Icon_Max_Entry As Short = 300
    Public Structure Dummy_Icon_Prog
        Public Entry As Short
        Public Status As Char
        Public TID As Char
        Public Type As Char
        Public TBL_Entry As Short
        Public Kaku As String
        Public File_Name As String
        Public Path As String
        Public Image As Image
    End Structure
    Public dtParg_Icon(0 To dtParg_Icon_Max_Entry + 1) As Dummy_Icon_Prog

    Public dtIcon_Prog_Entry As Short = 0
    Public dtIcon_Prog_Last_Entry As Short = 0
    Public dtIcon_Prog_Make_Entry As Short = 0
    ''' <summary>
    ''' This table is declared 0 To dtIcon_Prog_Max_Entry with no + 1, so 101 is itself the highest
    ''' valid index, unlike most tables here where the maximum is one below the top slot.
    ''' </summary>
    Public dtIcon_Prog_Max_Entry As Short = 101
    Public Structure Icon_Prog
        Public Entry As Short
        Public Status As Char
        Public ID As Char
        Public Name As String
        Public Type As Char
        Public File_Name As String
        Public Kaku As String
        Public Path As String
        Public Image As Image
    End Structure
    Public dtIcon_Prog(0 To dtIcon_Prog_Max_Entry) As Icon_Prog
    Public dtIcon_Prog_ID As Char
    Public dtIcon_Prog_Path As String
    Public dtIcon_Prog_Name As String
    Public dtIcon_Prog_File_Name As String
    Public dtIcon_Prog_File_Kaku As String

    Public dtExe_Prog_Last_Entry As Short = 0
    Public dtExe_Prog_Select_Entry As Short = 0
    ''' <summary>
    ''' The executable table also uses 0 To Max_Entry, giving 201 slots with 200 the highest valid
    ''' index.
    ''' </summary>
    Public dtExe_Prog_Max_Entry As Short = 200
    Public dtExe_Prog_Status As String
    Public Structure Dummy_dtExe_Proc
        Public Entry As Short
        Public Status As Char
        Public Kaku As String
        Public Exe_Prog As String
        Public Path As String
        Public Operand As String
        Public Image As Image
    End Structure
    Public dtExe_Prog(0 To dtExe_Prog_Max_Entry) As Dummy_dtExe_Proc
    Public dtExe_Prog_Entry As Short

    Public dtColor_Entry As Short = 0
    ''' <summary>
    ''' dtColor_Max_Entry is 133, and the two colour arrays are declared 0 To 133 + 2, so each has
    ''' 136 slots; the initialise routine fills 0 to 133, leaving slots 134 and 135 as Color.Empty
    ''' and Nothing.
    ''' </summary>
    Public dtColor_Max_Entry As Short = 133
    Public dtColor(0 To dtColor_Max_Entry + 2) As Color
    Public dtColor_Name(0 To dtColor_Max_Entry + 2) As String

    ''' <summary>
    ''' Has to run before any code indexes dtColor, dtColor_Name or dtFont, because until then they
    ''' hold only defaults. It writes fixed values into the tables, so calling it again gives the
    ''' same tables; only the start time, date strings, user name and host name are taken afresh on
    ''' each call.
    ''' </summary>
    Public Sub Folder_Friend_Module_Table_Sub_First_Initilaize()
        ' The clock is read once here for the day-of-week date text, so the date and weekday
        ' always agree; dcProgram_Time_Start and dtOption_Proc_Date read the clock again, so a
        ' call made just as the day changes could give them a different day.
        Dim Time_Now As Date = Date.Now
        ' Gets the Integer value of the DayOfWeek enumeration, which runs from 0 for Sunday to 6
        ' for Saturday.
        Dim Day_Of_Week As Integer

        ' Each slot k gets a Color and a label starting with k and a space, in alphabetical order
        ' of the Color property names; for example slot 40 gets Color.DimGray and "40 DimGray".
        ' The labels are fixed text, not taken from Color.Name, so a lookup by label must use
        ' these exact strings.
        dtColor_Name(0) = "0 AliceBlue"
        dtColor(0) = Color.AliceBlue
        dtColor_Name(1) = "1 AntiqueWhite"
        dtColor(1) = Color.AntiqueWhite
        dtColor_Name(2) = "2 Aqua"
        dtColor(2) = Color.Aqua
        dtColor_Name(3) = "3 Aquamarine"
        dtColor(3) = Color.Aquamarine
        dtColor_Name(4) = "4 Azure"
        dtColor(4) = Color.Azure
        dtColor_Name(5) = "5 Beige"
        dtColor(5) = Color.Beige
        dtColor_Name(6) = "6 Bisque"
        dtColor(6) = Color.Bisque
        dtColor_Name(7) = "7 Black"
        dtColor(7) = Color.Black
        dtColor_Name(8) = "8 BlanchedAlmond"
        dtColor(8) = Color.BlanchedAlmond
        dtColor_Name(9) = "9 Blue"
        dtColor(9) = Color.Blue
        dtColor_Name(10) = "10 BlueViolet"
        dtColor(10) = Color.BlueViolet
        dtColor_Name(11) = "11 Brown"
        dtColor(11) = Color.Brown
        dtColor_Name(12) = "12 BurlyWood"
        dtColor(12) = Color.BurlyWood
        dtColor_Name(13) = "13 CadetBlue"
        dtColor(13) = Color.CadetBlue
        dtColor_Name(14) = "14 Chartreuse"
        dtColor(14) = Color.Chartreuse
        dtColor_Name(15) = "15 Chocolate"
        dtColor(15) = Color.Chocolate
        dtColor_Name(16) = "16 Coral"
        dtColor(16) = Color.Coral
        dtColor_Name(17) = "17 CornflowerBlue"
        dtColor(17) = Color.CornflowerBlue
        dtColor_Name(18) = "18 Cornsilk"
        dtColor(18) = Color.Cornsilk
        dtColor_Name(19) = "19 Crimson"
        dtColor(19) = Color.Crimson
        dtColor_Name(20) = "20 Cyan"
        dtColor(20) = Color.Cyan
        dtColor_Name(21) = "21 DarkBlue"
        dtColor(21) = Color.DarkBlue
        dtColor_Name(22) = "22 DarkCyan"
        dtColor(22) = Color.DarkCyan
        dtColor_Name(23) = "23 DarkGoldenrod"
        dtColor(23) = Color.DarkGoldenrod
        dtColor_Name(24) = "24 DarkGray"
        dtColor(24) = Color.DarkGray
        dtColor_Name(25) = "25 DarkGreen"
        dtColor(25) = Color.DarkGreen
        dtColor_Name(26) = "26 DarkKhaki"
        dtColor(26) = Color.DarkKhaki
        dtColor_Name(27) = "27 DarkMagenta"
        dtColor(27) = Color.DarkMagenta
        dtColor_Name(28) = "28 DarkOliveGreen"
        dtColor(28) = Color.DarkOliveGreen
        dtColor_Name(29) = "29 DarkOrange"
        dtColor(29) = Color.DarkOrange
        dtColor_Name(30) = "30 DarkOrchid"
        dtColor(30) = Color.DarkOrchid
        dtColor_Name(31) = "31 DarkRed"
        dtColor(31) = Color.DarkRed
        dtColor_Name(32) = "32 DarkSalmon"
        dtColor(32) = Color.DarkSalmon
        dtColor_Name(33) = "33 DarkSeaGreen"
        dtColor(33) = Color.DarkSeaGreen
        dtColor_Name(34) = "34 DarkSlateBlue"
        dtColor(34) = Color.DarkSlateBlue
        dtColor_Name(35) = "35 DarkSlateGray"
        dtColor(35) = Color.DarkSlateGray
        dtColor_Name(36) = "36 DarkTurquoise"
        dtColor(36) = Color.DarkTurquoise
        dtColor_Name(37) = "37 DarkViolet"
        dtColor(37) = Color.DarkViolet
        dtColor_Name(38) = "38 DeepPink"
        dtColor(38) = Color.DeepPink
        dtColor_Name(39) = "39 DeepSkyBlue"
        dtColor(39) = Color.DeepSkyBlue
        dtColor_Name(40) = "40 DimGray"
        dtColor(40) = Color.DimGray
        dtColor_Name(41) = "41 Gold"
        dtColor(41) = Color.Gold
        dtColor_Name(42) = "42 Goldenrod"
        dtColor(42) = Color.Goldenrod
        dtColor_Name(43) = "43 Gray"
        dtColor(43) = Color.Gray
        dtColor_Name(44) = "44 Green"
        dtColor(44) = Color.Green
        dtColor_Name(45) = "45 GreenYellow"
        dtColor(45) = Color.GreenYellow
        dtColor_Name(46) = "46 Honeydew"
        dtColor(46) = Color.Honeydew
        dtColor_Name(47) = "47 HotPink"
        dtColor(47) = Color.HotPink
        dtColor_Name(48) = "48 IndianRed"
        dtColor(48) = Color.IndianRed
        dtColor_Name(49) = "49 Indigo"
        dtColor(49) = Color.Indigo
        dtColor_Name(50) = "50 Ivory"
        dtColor(50) = Color.Ivory
        dtColor_Name(51) = "51 Khakie"
        dtColor(51) = Color.Khaki
        dtColor_Name(52) = "52 Lavender"
        dtColor(52) = Color.Lavender
        dtColor_Name(53) = "53 LavenderBlush"
        dtColor(53) = Color.LavenderBlush
        dtColor_Name(54) = "54 LawnGreen"
        dtColor(54) = Color.LawnGreen
        dtColor_Name(55) = "55 LemonChiffone"
        dtColor(55) = Color.LemonChiffon
        dtColor_Name(56) = "56 LightBlue"
        dtColor(56) = Color.LightBlue
        dtColor_Name(57) = "57 LightCoral"
        dtColor(57) = Color.LightCoral
        dtColor_Name(58) = "58 LightCyan"
        dtColor(58) = Color.LightCyan
        dtColor_Name(59) = "59 LightGoldenrodYellow"
        dtColor(59) = Color.LightGoldenrodYellow
        dtColor_Name(60) = "60 LightGray"
        dtColor(60) = Color.LightGray
        dtColor_Name(61) = "61 LightGreen"
        dtColor(61) = Color.LightGreen
        dtColor_Name(62) = "62 LightPink"
        dtColor(62) = Color.LightPink
        dtColor_Name(63) = "63 LightSalmon"
        dtColor(63) = Color.LightSalmon
        dtColor_Name(64) = "64 LightSeaGreen"
        dtColor(64) = Color.LightSeaGreen
        dtColor_Name(65) = "65 LightSkyBlue"
        dtColor(65) = Color.LightSkyBlue
        dtColor_Name(66) = "66 LightSlateGray"
        dtColor(66) = Color.LightSlateGray
        dtColor_Name(67) = "67 LightSteelBlue"
        dtColor(67) = Color.LightSteelBlue
        dtColor_Name(68) = "68 LightYellow"
        dtColor(68) = Color.LightYellow
        dtColor_Name(69) = "69 Lime"
        dtColor(69) = Color.Lime
        dtColor_Name(70) = "70 LimeGreen"
        dtColor(70) = Color.LimeGreen
        dtColor_Name(71) = "71 Linen"
        dtColor(71) = Color.Linen
        dtColor_Name(72) = "72 Magenta"
        dtColor(72) = Color.Magenta
        dtColor_Name(73) = "73 Maroon"
        dtColor(73) = Color.Maroon
        dtColor_Name(74) = "74 MediumAquamarine"
        dtColor(74) = Color.MediumAquamarine
        dtColor_Name(75) = "75 MediumBlue"
        dtColor(75) = Color.MediumBlue
        dtColor_Name(76) = "76 MediumOrchid"
        dtColor(76) = Color.MediumOrchid
        dtColor_Name(77) = "77 MediumPurple"
        dtColor(77) = Color.MediumPurple
        dtColor_Name(78) = "78 MediumSeaGreen"
        dtColor(78) = Color.MediumSeaGreen
        dtColor_Name(79) = "79 MediumSlateBlue"
        dtColor(79) = Color.MediumSlateBlue
        dtColor_Name(80) = "80 MediumSpringGreen"
        dtColor(80) = Color.MediumSpringGreen
        dtColor_Name(81) = "81 MediumTurquoise"
        dtColor(81) = Color.MediumTurquoise
        dtColor_Name(82) = "82 MediumVioletRed"
        dtColor(82) = Color.MediumVioletRed
        dtColor_Name(83) = "83 MidnightBlue"
        dtColor(83) = Color.MidnightBlue
        dtColor_Name(84) = "84 MintCream"
        dtColor(84) = Color.MintCream
        dtColor_Name(85) = "85 MistyRose"
        dtColor(85) = Color.MistyRose
        dtColor_Name(86) = "86 Moccasin"
        dtColor(86) = Color.Moccasin
        dtColor_Name(87) = "87 NavajoWhite"
        dtColor(87) = Color.NavajoWhite
        dtColor_Name(88) = "88 Navy"
        dtColor(88) = Color.Navy
        dtColor_Name(89) = "89 OldLace"
        dtColor(89) = Color.OldLace
        dtColor_Name(90) = "90 Olive"
        dtColor(90) = Color.Olive
        dtColor_Name(91) = "91 OliveDrab"
        dtColor(91) = Color.OliveDrab
        dtColor_Name(92) = "92 Orange"
        dtColor(92) = Color.Orange
        dtColor_Name(93) = "93 OrangeRed"
        dtColor(93) = Color.OrangeRed
        dtColor_Name(94) = "94 Orchid"
        dtColor(94) = Color.Orchid
        dtColor_Name(95) = "95 PaleGoldenrod"
        dtColor(95) = Color.PaleGoldenrod
        dtColor_Name(96) = "96 PaleGreen"
        dtColor(96) = Color.PaleGreen
        dtColor_Name(97) = "97 PaleTurquoise"
        dtColor(97) = Color.PaleTurquoise
        dtColor_Name(98) = "98 PaleVioletRed"
        dtColor(98) = Color.PaleVioletRed
        dtColor_Name(99) = "99 PapayaWhip"
        dtColor(99) = Color.PapayaWhip
        dtColor_Name(100) = "100 PeachPuff"
        dtColor(100) = Color.PeachPuff
        dtColor_Name(101) = "101 Peru"
        dtColor(101) = Color.Peru
        dtColor_Name(102) = "102 Pink"
        dtColor(102) = Color.Pink
        dtColor_Name(103) = "103 Plum"
        dtColor(103) = Color.Plum
        dtColor_Name(104) = "104 PowderBlue"
        dtColor(104) = Color.PowderBlue
        dtColor_Name(105) = "105 Purple"
        dtColor(105) = Color.Purple
        dtColor_Name(106) = "106 Red"
        dtColor(106) = Color.Red
        dtColor_Name(107) = "107 RosyBrown"
        dtColor(107) = Color.RosyBrown
        dtColor_Name(108) = "108 RoyalBlue"
        dtColor(108) = Color.RoyalBlue
        dtColor_Name(109) = "109 SaddleBrown"
        dtColor(109) = Color.SaddleBrown
        dtColor_Name(110) = "110 Salmon"
        dtColor(110) = Color.Salmon
        dtColor_Name(111) = "111 SandyBrown"
        dtColor(111) = Color.SandyBrown
        dtColor_Name(112) = "112 SeaGreen"
        dtColor(112) = Color.SeaGreen
        dtColor_Name(113) = "113 SeaShell"
        dtColor(113) = Color.SeaShell
        dtColor_Name(114) = "114 Sienna"
        dtColor(114) = Color.Sienna
        dtColor_Name(115) = "115 Silver"
        dtColor(115) = Color.Silver
        dtColor_Name(116) = "116 SkyBlue"
        dtColor(116) = Color.SkyBlue
        dtColor_Name(117) = "117 SlateBlue"
        dtColor(117) = Color.SlateBlue
        dtColor_Name(118) = "118 SlateGray"
        dtColor(118) = Color.SlateGray
        dtColor_Name(119) = "119 Snow"
        dtColor(119) = Color.Snow
        dtColor_Name(120) = "120 SpringGreen"
        dtColor(120) = Color.SpringGreen
        dtColor_Name(121) = "121 SteelBlue"
        dtColor(121) = Color.SteelBlue
        dtColor_Name(122) = "122 Tan"
        dtColor(122) = Color.Tan
        dtColor_Name(123) = "123 Teal"
        dtColor(123) = Color.Teal
        dtColor_Name(124) = "124 Thistle"
        dtColor(124) = Color.Thistle
        dtColor_Name(125) = "125 Tomato"
        dtColor(125) = Color.Tomato
        dtColor_Name(126) = "126 Transparent"
        ' Color.Transparent has an alpha of 0, so choosing number 126 for any colour setting
        ' stores an A channel of 0.
        dtColor(126) = Color.Transparent
        dtColor_Name(127) = "127 Turquoise"
        dtColor(127) = Color.Turquoise
        dtColor_Name(128) = "128 Violet"
        dtColor(128) = Color.Violet
        dtColor_Name(129) = "129 Wheat"
        dtColor(129) = Color.Wheat
        dtColor_Name(130) = "130 White"
        dtColor(130) = Color.White
        dtColor_Name(131) = "131 WhiteSmoke"
        dtColor(131) = Color.WhiteSmoke
        dtColor_Name(132) = "132 Yellow"
        dtColor(132) = Color.Yellow
        dtColor_Name(133) = "133 YellowGreen"
        dtColor(133) = Color.YellowGreen

        ' For rows 0 to 58 the width is 300 + 7 × row, from 300 up to 706, and the three values
        ' rise with the width. For example, row 10 has width 300 + 70 = 370 and values 57, 54 and
        ' 51.
        dtFont(0).Width = 300
        dtFont(0).Font_090 = 46
        dtFont(0).Font_095 = 43
        dtFont(0).Font_100 = 41
        dtFont(1).Width = 307
        dtFont(1).Font_090 = 47
        dtFont(1).Font_095 = 44
        dtFont(1).Font_100 = 42
        dtFont(2).Width = 314
        dtFont(2).Font_090 = 48
        dtFont(2).Font_095 = 46
        dtFont(2).Font_100 = 43
        dtFont(3).Width = 321
        dtFont(3).Font_090 = 49
        dtFont(3).Font_095 = 47
        dtFont(3).Font_100 = 44
        dtFont(4).Width = 328
        dtFont(4).Font_090 = 50
        dtFont(4).Font_095 = 48
        dtFont(4).Font_100 = 45
        dtFont(5).Width = 335
        dtFont(5).Font_090 = 51
        dtFont(5).Font_095 = 49
        dtFont(5).Font_100 = 46
        dtFont(6).Width = 342
        dtFont(6).Font_090 = 53
        dtFont(6).Font_095 = 50
        dtFont(6).Font_100 = 47
        dtFont(7).Width = 349
        dtFont(7).Font_090 = 54
        dtFont(7).Font_095 = 51
        dtFont(7).Font_100 = 48
        dtFont(8).Width = 356
        dtFont(8).Font_090 = 55
        dtFont(8).Font_095 = 52
        dtFont(8).Font_100 = 49
        dtFont(9).Width = 363
        dtFont(9).Font_090 = 56
        dtFont(9).Font_095 = 53
        dtFont(9).Font_100 = 50
        dtFont(10).Width = 370
        dtFont(10).Font_090 = 57
        dtFont(10).Font_095 = 54
        dtFont(10).Font_100 = 51
        dtFont(11).Width = 377
        dtFont(11).Font_090 = 58
        dtFont(11).Font_095 = 55
        dtFont(11).Font_100 = 52
        dtFont(12).Width = 384
        dtFont(12).Font_090 = 59
        dtFont(12).Font_095 = 56
        dtFont(12).Font_100 = 53
        dtFont(13).Width = 391
        dtFont(13).Font_090 = 61
        dtFont(13).Font_095 = 57
        dtFont(13).Font_100 = 54
        dtFont(14).Width = 398
        dtFont(14).Font_090 = 62
        dtFont(14).Font_095 = 58
        dtFont(14).Font_100 = 55
        dtFont(15).Width = 405
        dtFont(15).Font_090 = 63
        dtFont(15).Font_095 = 59
        dtFont(15).Font_100 = 56
        dtFont(16).Width = 412
        dtFont(16).Font_090 = 64
        dtFont(16).Font_095 = 60
        dtFont(16).Font_100 = 57
        dtFont(17).Width = 419
        dtFont(17).Font_090 = 65
        dtFont(17).Font_095 = 62
        dtFont(17).Font_100 = 58
        dtFont(18).Width = 426
        dtFont(18).Font_090 = 66
        dtFont(18).Font_095 = 63
        dtFont(18).Font_100 = 59
        dtFont(19).Width = 433
        dtFont(19).Font_090 = 67
        dtFont(19).Font_095 = 64
        dtFont(19).Font_100 = 60
        dtFont(20).Width = 440
        dtFont(20).Font_090 = 68
        dtFont(20).Font_095 = 65
        dtFont(20).Font_100 = 61
        dtFont(21).Width = 447
        dtFont(21).Font_090 = 70
        dtFont(21).Font_095 = 66
        dtFont(21).Font_100 = 62
        dtFont(22).Width = 454
        dtFont(22).Font_090 = 71
        dtFont(22).Font_095 = 67
        dtFont(22).Font_100 = 63
        dtFont(23).Width = 461
        dtFont(23).Font_090 = 72
        dtFont(23).Font_095 = 68
        dtFont(23).Font_100 = 64
        dtFont(24).Width = 468
        dtFont(24).Font_090 = 73
        dtFont(24).Font_095 = 69
        dtFont(24).Font_100 = 66
        dtFont(25).Width = 475
        dtFont(25).Font_090 = 74
        dtFont(25).Font_095 = 70
        dtFont(25).Font_100 = 67
        dtFont(26).Width = 482
        dtFont(26).Font_090 = 75
        dtFont(26).Font_095 = 71
        dtFont(26).Font_100 = 68
        dtFont(27).Width = 489
        dtFont(27).Font_090 = 76
        dtFont(27).Font_095 = 72
        dtFont(27).Font_100 = 69
        dtFont(28).Width = 496
        dtFont(28).Font_090 = 77
        dtFont(28).Font_095 = 73
        dtFont(28).Font_100 = 70
        dtFont(29).Width = 503
        dtFont(29).Font_090 = 79
        dtFont(29).Font_095 = 74
        dtFont(29).Font_100 = 71
        dtFont(30).Width = 510
        dtFont(30).Font_090 = 80
        dtFont(30).Font_095 = 75
        dtFont(30).Font_100 = 72
        dtFont(31).Width = 517
        dtFont(31).Font_090 = 81
        dtFont(31).Font_095 = 76
        dtFont(31).Font_100 = 73
        dtFont(32).Width = 524
        dtFont(32).Font_090 = 82
        dtFont(32).Font_095 = 78
        dtFont(32).Font_100 = 74
        dtFont(33).Width = 531
        dtFont(33).Font_090 = 83
        dtFont(33).Font_095 = 79
        dtFont(33).Font_100 = 75
        dtFont(34).Width = 538
        dtFont(34).Font_090 = 84
        dtFont(34).Font_095 = 80
        dtFont(34).Font_100 = 76
        dtFont(35).Width = 545
        dtFont(35).Font_090 = 85
        dtFont(35).Font_095 = 81
        dtFont(35).Font_100 = 77
        dtFont(36).Width = 552
        dtFont(36).Font_090 = 86
        dtFont(36).Font_095 = 82
        dtFont(36).Font_100 = 78
        dtFont(37).Width = 559
        dtFont(37).Font_090 = 88
        dtFont(37).Font_095 = 83
        dtFont(37).Font_100 = 79
        dtFont(38).Width = 566
        dtFont(38).Font_090 = 89
        dtFont(38).Font_095 = 84
        dtFont(38).Font_100 = 80
        dtFont(39).Width = 573
        dtFont(39).Font_090 = 90
        dtFont(39).Font_095 = 85
        dtFont(39).Font_100 = 81
        dtFont(40).Width = 580
        dtFont(40).Font_090 = 91
        dtFont(40).Font_095 = 86
        dtFont(40).Font_100 = 82
        dtFont(41).Width = 587
        dtFont(41).Font_090 = 92
        dtFont(41).Font_095 = 87
        dtFont(41).Font_100 = 83
        dtFont(42).Width = 594
        dtFont(42).Font_090 = 93
        dtFont(42).Font_095 = 88
        dtFont(42).Font_100 = 84
        dtFont(43).Width = 601
        dtFont(43).Font_090 = 94
        dtFont(43).Font_095 = 89
        dtFont(43).Font_100 = 85
        dtFont(44).Width = 608
        dtFont(44).Font_090 = 95
        dtFont(44).Font_095 = 90
        dtFont(44).Font_100 = 86
        dtFont(45).Width = 615
        dtFont(45).Font_090 = 97
        dtFont(45).Font_095 = 91
        dtFont(45).Font_100 = 87
        dtFont(46).Width = 622
        dtFont(46).Font_090 = 98
        dtFont(46).Font_095 = 93
        dtFont(46).Font_100 = 88
        dtFont(47).Width = 629
        dtFont(47).Font_090 = 99
        dtFont(47).Font_095 = 94
        dtFont(47).Font_100 = 89
        dtFont(48).Width = 636
        dtFont(48).Font_090 = 100
        dtFont(48).Font_095 = 95
        dtFont(48).Font_100 = 90
        dtFont(49).Width = 643
        dtFont(49).Font_090 = 101
        dtFont(49).Font_095 = 96
        dtFont(49).Font_100 = 91
        dtFont(50).Width = 650
        dtFont(50).Font_090 = 102
        dtFont(50).Font_095 = 97
        dtFont(50).Font_100 = 92
        dtFont(51).Width = 657
        dtFont(51).Font_090 = 103
        dtFont(51).Font_095 = 98
        dtFont(51).Font_100 = 93
        dtFont(52).Width = 664
        dtFont(52).Font_090 = 104
        dtFont(52).Font_095 = 99
        dtFont(52).Font_100 = 94
        dtFont(53).Width = 671
        dtFont(53).Font_090 = 106
        dtFont(53).Font_095 = 100
        dtFont(53).Font_100 = 95
        dtFont(54).Width = 678
        dtFont(54).Font_090 = 107
        dtFont(54).Font_095 = 101
        dtFont(54).Font_100 = 96
        dtFont(55).Width = 685
        dtFont(55).Font_090 = 108
        dtFont(55).Font_095 = 102
        dtFont(55).Font_100 = 97
        dtFont(56).Width = 692
        dtFont(56).Font_090 = 109
        dtFont(56).Font_095 = 103
        dtFont(56).Font_100 = 98
        dtFont(57).Width = 699
        dtFont(57).Font_090 = 110
        dtFont(57).Font_095 = 104
        dtFont(57).Font_100 = 99
        dtFont(58).Width = 706
        dtFont(58).Font_090 = 111
        dtFont(58).Font_095 = 105
        dtFont(58).Font_100 = 100
        ' The last row has width 9999 and repeats row 58's values (111, 105, 100), so any width
        ' above 706 that is matched against this row gets the same values as the widest real row.
        dtFont(59).Width = 9999
        dtFont(59).Font_090 = 111
        dtFont(59).Font_095 = 105
        dtFont(59).Font_100 = 100

        ' Replaces the start time set when the module's fields were first set up, so from here on
        ' it records when this routine ran.
        dcProgram_Time_Start = Date.Now
        Format(Now, "HHmmss")
        ' The yyyyMMdd pattern always gives eight digits, unlike dcProgram_YyyyMmDd, whose month
        ' and day are not zero-padded.
        dtOption_Proc_Date = Format(Now, "yyyyMMdd")
        '2019年6月30日
        dcProgram_YyyyMmDd = Year(Time_Now) & "年" & Month(Time_Now) & "月" & DateAndTime.Day(Time_Now) & "日"
        '曜日
        Day_Of_Week = Time_Now.DayOfWeek
        '0:日曜日 1:月曜日 2:火曜日 3:水曜日 4:木曜日 5:金曜日 6:土曜日
        Select Case Day_Of_Week
            ' DayOfWeek always gives one of 0 to 6, so exactly one suffix in full-width brackets
            ' is appended; for example a value of 3 (Wednesday) adds "（水）" to the date text.
            Case 0
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（日）"
            Case 1
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（月）"
            Case 2
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（火）"
            Case 3
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（水）"
            Case 4
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（木）"
            Case 5
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（金）"
            Case 6
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（土）"
        End Select

        ' SystemInformation.UserName gives the name of the user the current thread runs as.
        dcProgram_User_Name = System.Windows.Forms.SystemInformation.UserName
        ' Dns.GetHostName gives the local computer's host name and throws a SocketException if the
        ' name cannot be read; nothing here catches it, but since this is the last step, every
        ' table and date string is already set when that happens.
        dcProgram_Host_Name = System.Net.Dns.GetHostName
    End Sub

End Module
