' Holds the program's shared state as module-level fields: fixed names and registry path pieces,
' folder and file name pieces, option defaults including many colour choices, bounded tables of
' pages, groups, index entries, drops, icons and short messages, and a large set of scalar work
' values that forms hand to each other. A module's members are shared, so every part of the
' assembly reads and writes one single copy of each field, and one form can set call or return
' values that another then reads. Field initializers run once, when the module is first touched.
' The one method then fills the version and registry key tables, the 134-entry colour table and
' the 60-row font width table, and records start time, dates, user and host. Those tables stay
' empty until that method has run, so it has to be called before anything reads them.
Option Explicit On
Option Strict Off
''' <summary>
''' Being a Friend module, its members are shared and usable without qualification anywhere in the
''' same assembly but not from outside it, even where they are marked Public. There is exactly one
''' instance of every field for the whole process, so a change made by one form is seen by all
''' others, and nothing here is ever reset except by an explicit assignment somewhere.
''' </summary>
Friend Module Friend_Module_Table

    'Program*****************************************************************

    Structure Dummy_log
        ''' <summary>
        ''' Records of this shape fill dcLog_List. Being a Structure, a log record is a value:
        ''' reading an element into a local variable copies it, so editing the copy does not change
        ''' the table entry until it is written back. Entry is a plain integer and Time and Data are
        ''' free text; both String fields start as Nothing until assigned.
        ''' </summary>
        Dim Entry As Integer         'Entry
        Dim Time As String           'TIME
        Dim Data As String           'DATA
    End Structure

    ''' <summary>
    ''' One page record, stored in the dtPage table. Start_Entry, Ended_Entry and Make_Entry are
    ''' plain integers with no link enforced by the type, so keeping them consistent with one
    ''' another is up to the code that writes them. Status is a Char whose unset value is ChrW(0),
    ''' so a page slot that was never written matches none of the letter codes used elsewhere in
    ''' this module.
    ''' </summary>
    Structure Dummy_Page
        Dim Entry As Integer             'Page Entry
        Dim Status As Char               '状態
        Dim Name As String               '名称
        Dim Top As Integer
        Dim Height As Integer            '高さ
        Dim Start_Entry As Integer       '開始Entry
        Dim Ended_Entry As Integer       '終了Entry
        Dim Make_Entry As Integer        '作成Entry
    End Structure

    ''' <summary>
    ''' One group record, stored in dtGroup. Its three Index_* numbers have the same start, ended
    ''' and make shape as the page record and as the dtPage_Return_Index_*, dtMenu_Group_Index_* and
    ''' dtMente_Group_Index_* field sets below, so a range can be passed between them one field at a
    ''' time.
    ''' </summary>
    Structure Dummy_Use_Group
        Dim Group As Integer             'Groupの種類
        Dim Status As Char               '状態
        Dim Index_Start_Entry As Integer '開始Index Entry
        Dim Index_Ended_Entry As Integer '終了Index Entry
        Dim Index_Make_Entry As Integer  '作成Index Entry
    End Structure

    ''' <summary>
    ''' The full record for one index entry, used by the dtIndex, dtIndex_Mast, dtIndex_Save and
    ''' dtIndex_Drop tables and by single work copies such as dtIndex_00, dtIndex_Param and
    ''' dtIndex_Update. It combines placement (Page, Page_Entry, Group, Group_Entry), layout (Top,
    ''' Left, Height, Width, Button_Width), one-letter Char flags, path and file texts, five button
    ''' texts and two colour sets. Because it is a Structure, assigning one element to another
    ''' copies every field at once, so a whole entry moves between tables in one statement.
    ''' </summary>
    Structure Dummy_Index
        Dim Entry As Integer
        Dim Page As Integer
        Dim Page_Entry As Integer
        Dim Group As Integer             'Groupの種類
        Dim Group_Entry As Integer       'Group Entry
        Dim Top As Integer
        Dim Left As Integer
        Dim Height As Integer
        Dim Width As Integer
        Dim Button_Width As Integer
        ''' <summary>
        ''' Each of the Char flags from here on holds ChrW(0) until assigned, so a freshly created
        ''' or cleared record matches none of the one-letter defaults such as "O" or "N" seen in
        ''' this module.
        ''' </summary>
        Dim Check As Char
        Dim Anchor As Char
        Dim Mode As Char
        Dim Index_Type As Char
        Dim Status As Char
        Dim ID As Char
        Dim Line_Mode As Char
        Dim Path As String
        Dim Dir As String
        Dim Name As String
        Dim Text_Count As Integer
        Dim File_Name As String
        Dim File_Kaku As String
        ''' <summary>
        ''' Size and UP_Date are kept as text, not as numbers or dates, so comparing or sorting them
        ''' works character by character: "9" sorts after "10", and a date text only sorts by time
        ''' if it is written with a fixed, year-first, zero-padded layout.
        ''' </summary>
        Dim Size As String
        Dim UP_Date As String
        Dim Comment_Line As Char
        Dim Fuka_Line As Char
        Dim Image_ID As Char
        Dim Image_Number As Integer
        Dim Button_01 As String
        Dim Button_02 As String
        Dim Button_03 As String
        Dim Button_04 As String
        Dim Button_05 As String
        Dim Color_Mode As Char
        ''' <summary>
        ''' Two colour sets follow, Colro_B_* and Colro_F_*, each a number, a name and four integer
        ''' components. No Color value is stored, so rebuilding a System.Drawing.Color takes the
        ''' four integers, for example Color.FromArgb(A, R, G, B); when filled from a Color's R, G,
        ''' B and A, each component lies between 0 and 255.
        ''' </summary>
        Dim Colro_B_No As Integer
        Dim Colro_B_Name As String
        Dim Colro_B_R_No As Integer
        Dim Colro_B_G_No As Integer
        Dim Colro_B_B_No As Integer
        Dim Colro_B_A_No As Integer
        Dim Colro_F_No As Integer
        Dim Colro_F_Name As String
        Dim Colro_F_R_No As Integer
        Dim Colro_F_G_No As Integer
        Dim Colro_F_B_No As Integer
        Dim Colro_F_A_No As Integer
    End Structure
    ''' <summary>
    ''' A template for an unused index slot: type, size, text, colour and up to five icon images;
    ''' dtIndex_Not_Use holds the single copy. Unlike Dummy_Index it keeps Color and Image values
    ''' directly. Image is a reference type, so copying this structure copies only the references:
    ''' both copies then point at the same image objects, and disposing an image through one copy
    ''' affects the other.
    ''' </summary>
    Structure Dummy_Not_Use_Index
        'Not_Use_Index Common
        Dim Index_Type As Char
        Dim Index_Height As Integer
        Dim Index_Button_Width As Integer
        Dim Index_Width As Integer
        'Text
        Dim Index_Text_Mode As Char
        Dim Index_Text As String
        'color
        Dim Index_Color_No As Integer
        ''' <summary>
        ''' These Color fields start as Color.Empty, which is a distinct value from Black or
        ''' Transparent; Color.IsEmpty tells an unset colour from a chosen one.
        ''' </summary>
        Dim Index_Color As System.Drawing.Color
        Dim Index_Color_Font As System.Drawing.Color
        'Image
        Dim Index_Icon_Mode As Char
        Dim Index_Icon_Number As Integer
        Dim Index_Icon_Image As System.Drawing.Image
        Dim Index_Icon_Image1 As System.Drawing.Image
        Dim Index_Icon_Image2 As System.Drawing.Image
        Dim Index_Icon_Image3 As System.Drawing.Image
        Dim Index_Icon_Image4 As System.Drawing.Image
    End Structure

    ''' <summary>
    ''' One dropped item, held entirely as text plus a Mode flag: a path, file and folder parts,
    ''' three date texts and a size text. dtDrop holds a table of these and dtDrop_Index a single
    ''' one. Since every field is a String or a Char, sizes and dates compare as text rather than as
    ''' numbers.
    ''' </summary>
    Structure DDragDrop
        Dim Mode As Char
        Dim Path As String
        Dim Files As String
        Dim File As String
        Dim Kaku As String
        Dim Dir As String
        Dim RDir As String
        Dim FDate As String
        Dim UData As String
        Dim MData As String
        Dim Size As String
    End Structure

    ''' <summary>
    ''' Pairs a name with a loaded image; the dtIcon_Folder table holds these. The Image field is a
    ''' reference, so two records can share one image object.
    ''' </summary>
    Structure Icon_Folder
        Dim Name As String
        Dim Image As System.Drawing.Image
    End Structure

    ''' <summary>
    ''' Pairs a single character with an image. Because Name is a Char, each record carries exactly
    ''' one character, which fits one letter of dtIcon_ABC_Name_Char; dtIcon_ABC holds these
    ''' records.
    ''' </summary>
    Structure Icon_ABC
        Dim Name As Char
        Dim Image As System.Drawing.Image
    End Structure

    ''' <summary>
    ''' Image icon record held in the dtIcon_Image table. Entry and Image_Entry are two separate
    ''' integers, and the structure itself does not tie one to the other or to the table index;
    ''' Status and Type are single characters, so each code is one letter or digit.
    ''' </summary>
    Structure Icon_Image
        Dim Entry As Integer       '   Use Entry
        Dim Status As Char       '   Status Active=1   
        Dim Type As Char           'Only FFFFFF...=1 W=0...:1 Web=0...:w
        Dim Name As String       '   Image,Kaku None<>space
        Dim Names As String       '   Image,Kaku
        Dim Kaku As String     '   Kaku + 6'()'
        Dim Path As String       '   db\DVD\Image
        Dim Image As Drawing.Image
        Dim Image_Entry As Integer
    End Structure

    ''' <summary>
    ''' Program icon record held in dtIcon_Prog. Like the image icon record it carries Status, Type
    ''' and ID as single Chars, and its Image field is a reference that may be shared with other
    ''' records.
    ''' </summary>
    Structure Icon_Prog
        Dim Entry As Integer      '   Use Entry
        Dim Status As Char       '   Status Active=1
        Dim ID As Char
        Dim Name As String     '   Image,Kaku Njpw<>space
        Dim Type As Char       '   Only Progema no Icon
        Dim Names As String    '   Image,Kaku
        Dim Kaku As String
        Dim Image As Drawing.Image
    End Structure

    ''' <summary>
    ''' One row of the font width table dtFont: for a given width it stores how many characters fit
    ''' at 9.0, 9.5 and 10.0 point. The setup method fills 60 rows, 0 to 59, in ascending Width
    ''' order.
    ''' </summary>
    Structure Dmy_Index_Data
        Dim Width As Integer        '幅
        Dim Font_090 As Integer     '文字数(9.0pt)
        Dim Font_095 As Integer     '文字数(9.5pt)
        Dim Font_100 As Integer     '文字数(10.0pt)
    End Structure

    ''' <summary>
    ''' One short message record: a status letter, a position, a width, the text of the calling
    ''' procedure and the message text; dtShort_Data holds a table of these.
    ''' </summary>
    Structure DUmmy_dtShort
        Dim Status As Char
        Dim Top As Integer
        Dim Left As Integer
        Dim Width As Integer
        Dim Coll_Proc As String
        Dim Msg As String
    End Structure

    'Program  国際標準****************************************************
    Public dcProgram_Copyright As String = "<Copyright(C) 2021 DRANENOR> "
    Public dcProgram_Mail As String = "　　"

    ''' <summary>
    ''' Name, version and revision are text, so "02" and "00" keep their leading zero when joined
    ''' into strings; the key version and key number beside them are integers starting at 1.
    ''' </summary>
    Public dcProgram_Name As String = "Friend_of_Shortcut"
    Public dcProgram_Version As String = "02"
    Public dcProgram_Revision As String = "00"
    Public dcProgram_key_Version As Integer = 1
    Public dcProgram_key_Number As Integer = 1

    ''' <summary>
    ''' These two have no initializer, so they are Nothing until some code assigns them.
    ''' </summary>
    Public drProgram_Version_OpenSubKey As String
    Public drProgram_Option_OpenSubKey As String
    ''' <summary>
    ''' A shell verb path with a leading backslash, so it is appended to a class root that has no
    ''' trailing separator.
    ''' </summary>
    Public drProgram_Command_Directory_OpenSubKey As String = "\Directory\shell\Friend_of_Filerで開く\Command"

    ''' <summary>
    ''' A registry subkey path given relative to a root, with no leading backslash, which is the
    ''' form RegistryKey.OpenSubKey and CreateSubKey accept. The Reg_* version, revision and key
    ''' fields start at "00" and 0, apart from the program's own "02", "00" and 1 above, and
    ''' dcProgram_key_Status starts empty.
    ''' </summary>
    Public dcProgram_Reg_Key As String = "Software\Friend_of_Shortcut"
    Public dcProgram_Reg_Version As String = "00"
    Public dcProgram_Reg_Revision As String = "00"
    Public dcProgram_Reg_Key_Version As Integer = 0
    Public dcProgram_Reg_Key_Number As Integer = 0
    Public dcProgram_key_Status As String = ""

    ''' <summary>
    ''' Message title prefixes each end with a space, so text appended after them stays separated.
    ''' dcProgram_Msg_Title has no initializer and is Nothing until set; the dtMsgBox_Title_* set
    ''' further down holds a second, longer group of titles.
    ''' </summary>
    Public dcProgram_Msg_Title As String
    Public dcProgram_Msg_Info As String = "Friend of Shortcut *I "
    Public dcProgram_Msg_Error As String = "Friend of Shortcut *E "
    Public dcProgram_Msg_Wanig As String = "Friend of Shortcut *W "

    Public dtProgram_General_use_Ver As Integer = 23
    Public dtProgram_General_use_Reg As Integer = 4
    Public dtProgram_General_use_Lic As Integer = 12

    Public dtProgram_Upgrade_use_Ver As Integer = 26
    Public dtProgram_Upgrade_use_Reg As Integer = 23
    Public dtProgram_Upgrade_use_Lic As Integer = 12
    Public dtProgram_Extended_use_Ver As Integer = 7
    Public dtProgram_Extended_use_Reg As Integer = 31
    Public dtProgram_Extended_use_Lic As Integer = 6

    ''' <summary>
    ''' Starts as the literal eight-letter text "yyyymmdd", not as a formatted date, so code that
    ''' reads it before it is assigned sees those letters.
    ''' </summary>
    Public dcProgram_Reg_Setup_Date As String = "yyyymmdd"
    Public dcProgram_Reg_Mode As String = ""

    'Registry Shell
    Public dcProgram_Reg_Shell As String
    Public dcProgram_Reg_Command As String
    Public dcProgram_Reg_Shortcut As String
    ''' <summary>
    ''' Registry paths for shell verbs under Software\Classes. In Windows the default value of a
    ''' class's shell\&lt;verb&gt;\Command key is the command line the Explorer context menu runs
    ''' for that verb. DesktopBackground and Directory end without a backslash while the verb pieces
    ''' start with one, so DesktopBackground &amp; Key_Exe_Command &amp; Key_Sub_Command gives
    ''' Software\Classes\DesktopBackground\shell\&lt;verb&gt;\Command with single separators
    ''' throughout.
    ''' </summary>
    Public dcProgram_Reg_DesktopBackground As String = "Software\Classes\DesktopBackground\shell"
    Public dcProgram_Reg_Key_Exe_Command As String = "\[Friend_of_Shortcut]の起動"
    Public dcProgram_Reg_Key_Exe_Filer_Command As String = "\[Friend_of_Filer]の起動"
    Public dcProgram_Reg_Directory As String = "Software\Classes\Directory\shell"
    ''' <summary>
    ''' Drive, lnkfile and exefile end with a backslash, unlike the two roots above. Each verb piece
    ''' in this block starts with one, so joining one of these three roots directly to such a piece
    ''' yields two backslashes in a row; a verb name without a leading backslash is what these roots
    ''' take.
    ''' </summary>
    Public dcProgram_Reg_Drive As String = "Software\Classes\Drive\shell\"
    Public dcProgram_Reg_lnkfile As String = "Software\Classes\lnkfile\shell\"
    Public dcProgram_Reg_exefile As String = "Software\Classes\exefile\shell\"
    Public dcProgram_Reg_Key_Filer_Command As String = "\[Friend_of_filer]で開く"
    Public dcProgram_Reg_Key_Sub_Command As String = "\Command"
    ''' <summary>
    ''' Executable file names, each with a leading backslash, so each is appended to a folder path
    ''' that has no trailing separator.
    ''' </summary>
    Public dcProgram_Reg_Exe_Shortcut As String = "\Friend_of_Shortcut.exe"
    Public dcProgram_Reg_Filer_Shrtcut As String = "\Friend_of_Filer.exe"

    Public dcProgram_Reg_Key_Count As Integer = 0                   'ProgrameName 2014

    ''' <summary>
    ''' A VB array bound is the last index, so drProgram_VerKey has 41 slots (0 to 40) and
    ''' drProgram_RegKey 21 slots (0 to 20). The setup method fills every slot of both; before it
    ''' runs, each slot is Nothing.
    ''' </summary>
    Public drProgram_VerKey(40) As String
    Public drProgram_RegKey(20) As String
    Public dcProgram_Protect_Index_Max_Entry As Integer = 15        'B/U

    Public dcProgram_Test_Mode As Integer = 0
    Public dcProgram_Debag_Mode As Integer = 1
    Public dcProgram_Reg_Master As Char = "0"
    Public dcProgram_Reg_Master_Key As String = "0000000000"

    ''' <summary>
    ''' Set by this initializer when the module is first touched and set again by the setup method,
    ''' so until that method runs it holds the time of first access rather than the time setup ran.
    ''' </summary>
    Public dcProgram_Time_Start As DateTime = DateTime.Now  'Time
    Public dcProgram_Time_Now As DateTime  'Time
    Public dcProgram_Time_Msg As String
    Public dcProgram_Time_ssss As Integer = 0 'Timer Key in Mode
    ''' <summary>
    ''' Filled by the setup method with a year, month and day text in Japanese form plus a weekday
    ''' mark; Nothing until then.
    ''' </summary>
    Public dcProgram_YyyyMmDd As String 'Date  
    Public dcProgram_Proc_Date As String    'File Proc Date 
    Public dcProgram_User_Name As String    'User Name
    Public dcProgram_Host_Name As String    'Host Name

    Public dcProgram_Mode As String     'Processing Mode
    Public dcProgram_Proc_Form As String       'Processing Fome
    Public dcProgram_Proc_Private As String    'Processing Prit
    Public dcProgram_Proc_PrivateSub As String 'Processing PrivateSub
    Public dcProgram_Folder_Mode As String

    'Command
    Public dcCommand_Cmmand As String
    Public dcCommand_Entry As Integer
    Public dcCommand_Cmmand_001 As String
    Public dcCommand_Cmmand_002 As String
    Public dcCommand_Cmmand_003 As String
    Public dcCommand_Cmmand_004 As String

    Public dcProgram_Proc_Process_Data As String = ""

    Public dcProgram_Help_App As String = "\Friend_of_Shortcut_Help.exe"
    Public dcProgram_Help_Key As String = "\Friend_of_Shortcut_Key_Help.exe"
    Public dcProgram_Help_Exp As String = "\Friend_of_Shortcut_Extended_User_Help.exe"

    ''' <summary>
    ''' Each folder or file name piece here starts with a backslash and has no trailing one, so it
    ''' joins directly onto a base folder path that lacks a trailing separator: a base X gives
    ''' X\Proc, X\Image and so on. Joining onto a base that already ends in a backslash gives a
    ''' doubled separator.
    ''' </summary>
    Public dcProgram_Proc_Dir As String = "\Proc"              '処理データーの にフォルダー 2014/06/17
    Public dcProgram_Watcher_Dir As String = "\Watcher"        '監視ログ " 2014/06/17
    Public dcProgram_History_Dir As String = "\History"        '履歴ログ " 2014/06/17
    Public dcProgram_Image_Dir As String = "\Image"            'Image Folder 2016/12/13
    Public dcProgram_Temp_Dir As String = "\Temp"              'Temp Folder  2016/12/19
    Public dcProgram_BackUp_Dir As String = "\BackUp"          'OPtion File backup 2014/07/20
    Public dcProgram_List_File_Name As String = "\Friend_of_Shortcut_Master.txt"

    'Folder
    Public dcProgram_Home_Dir As String
    Public dcProgram_Proc_File_Dir As String
    Public dcProgram_Watcher_File_Dir As String
    Public dcProgram_History_File_Dir As String
    Public dcProgram_Image_File_Dir As String
    Public dcProgram_Temp_File_Dir As String
    Public dcProgram_BackUp_File_Dir As String
    Public dcProgram_BackUp_Dir_Date As String

    'Msg Dialog　　Friend_Msg.Vb
    Public dtMsgBox_Msg As String
    ''' <summary>
    ''' The second set of message box titles; each ends with a space, like the short prefixes
    ''' further up.
    ''' </summary>
    Public dtMsgBox_Title_Info As String = "Friend of Shortcut *info "
    Public dtMsgBox_Title_Error As String = "Friend of Shortcut *error "
    Public dtMsgBox_Title_Wanig As String = "Friend of Shortcut *warning "
    'Log ******************
    Public dcLog_File_Name As String = "\Friend_of_Shortcut_Log"
    Public dcLog_Output_Mode As Char = "N"
    Public dcLog_File_Dir As String

    Public dcLog_Mode As Char = "O"
    Public dcLog_Entry As Integer = 0
    ''' <summary>
    ''' The stated capacity of the log table; dcLog_Entry and dcLog_Count both start at 0.
    ''' </summary>
    Public dcLog_Max_Entry As Integer = 8000
    Public dcLog_Count As Integer = 0

    'Log Index**********************************************************************************
    Public dcLog_Index_Entry As Integer = 0
    Public dcLog_Index_List_Entry As Integer = 0

    Public dcLog_Data As String
    Public dcLog_Data_Sub As String

    ''' <summary>
    ''' The table has 8002 slots, indexes 0 to 8001. Its bound is written as a literal, not as
    ''' dcLog_Max_Entry, so changing one does not change the other and the two have to be edited
    ''' together to stay in step; the same holds for dtPage, dtGroup, dtIndex, dtShort_Data, dtFont,
    ''' dtColor and the icon tables below.
    ''' </summary>
    Public dcLog_List(8000 + 1) As Dummy_log

    'Program  Table****************************************************
    'Option　Select Data***************************************************************************
    'Option Data

    Public dtOption_Form_Status As String
    Public dtOption_Form_Value As Integer

    Public dtMode_Option_Select_10 As Integer = 0
    Public dtMode_Option_Select_11 As Integer = 0

    Public dtOption_Form_Top As Integer = 0
    Public dtOption_Form_Left As Integer = 0
    Public dtOption_Disply As Integer = 0
    Public dtOption_Image_Size As Integer = 0
    ''' <summary>
    ''' The default is the four-letter text "Nothing", not the VB Nothing value: Is Nothing and
    ''' String.IsNullOrEmpty are both False for it, so an unset home folder is only recognised by
    ''' comparing with that text.
    ''' </summary>
    Public dtOption_Home_Dir As String = "Nothing"

    ''' <summary>
    ''' 120 numbered integer options, _00 to _119. Most start at 0; the exceptions are _05 = 50, _06
    ''' = 59, _07 = 68, _08 = 300, _39 = 10, _44 = 1024 and _45 = 2048. Each is a separate field
    ''' rather than an array element, so they cannot be looped over by number and each is read and
    ''' written by its own name.
    ''' </summary>
    Public dtOption_Select_00 As Integer = 0
    Public dtOption_Select_01 As Integer = 0
    Public dtOption_Select_02 As Integer = 0
    Public dtOption_Select_03 As Integer = 0
    Public dtOption_Select_04 As Integer = 0
    Public dtOption_Select_05 As Integer = 50
    Public dtOption_Select_06 As Integer = 59
    Public dtOption_Select_07 As Integer = 68
    Public dtOption_Select_08 As Integer = 300
    Public dtOption_Select_09 As Integer = 0
    Public dtOption_Select_10 As Integer = 0
    Public dtOption_Select_11 As Integer = 0
    Public dtOption_Select_12 As Integer = 0
    Public dtOption_Select_13 As Integer = 0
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
    Public dtOption_Select_31 As Integer = 0
    Public dtOption_Select_32 As Integer = 0
    Public dtOption_Select_33 As Integer = 0
    Public dtOption_Select_34 As Integer = 0
    Public dtOption_Select_35 As Integer = 0
    Public dtOption_Select_36 As Integer = 0
    Public dtOption_Select_37 As Integer = 0
    Public dtOption_Select_38 As Integer = 0
    Public dtOption_Select_39 As Integer = 10
    Public dtOption_Select_40 As Integer = 0
    Public dtOption_Select_41 As Integer = 0
    Public dtOption_Select_42 As Integer = 0
    Public dtOption_Select_43 As Integer = 0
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
    Public dtOption_Select_58 As Integer = 0
    Public dtOption_Select_59 As Integer = 0
    Public dtOption_Select_60 As Integer = 0
    Public dtOption_Select_61 As Integer = 0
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


    ''' <summary>
    ''' Both start empty; the setup method sets dtOption_Proc_Date to today as yyyyMMdd.
    ''' </summary>
    Public dtOption_File_Date As String = ""
    Public dtOption_Proc_Date As String = ""

    'Option Non Use Index****************************************************
    Public dtOption_Nou_Use_Index_Type As Integer = 0
    ''' <summary>
    ''' Options for unused index slots: width starts at 100 and the type, colour, text and icon
    ''' numbers at 0.
    ''' </summary>
    Public dtOption_Non_Use_Width As Integer = 100
    Public dtOption_Non_Use_Color_No As Integer = 0
    Public dtOption_Non_Use_Text_No As Integer = 0
    Public dtOption_Non_Use_Icon As Integer = 0
    Public dtOption_Non_Use_Icon_No As Integer = 0

    'Option Color*******************************
    '/////////////////////////////////////////////////////////////////////////////////////////
    '_01   _10   _11   _20   _21   _30   _31
    '_02   _08   _12   _19   _27   _29   _39
    '_03         _13         _28         _40
    '_04   _09   _14         _26   _32   _33
    '_05         _15   _18         _31   _46
    '_06         _16         _25         _47
    '_07         _17   _24         _34   _48
    'History

    Public dtOption_Color_Form_Color_No As Integer = 40
    ''' <summary>
    ''' Each colour option is a group: a number, a name, the Color, and its R, G, B and A. The
    ''' number is the dtColor index whose entry matches, here 40 with "40 DimGray" and
    ''' Color.DimGray. R, G, B and A are copied once from the named colour when the module
    ''' initializes and do not follow later changes to the Color field, so code that changes one
    ''' member of a group has to update the others too. Every default here is an opaque named
    ''' colour, so each A starts at 255.
    ''' </summary>
    Public dtOption_Color_Form_Color_Name As String = "40 DimGray"
    Public dtOption_Color_Form_Color As System.Drawing.Color = System.Drawing.Color.DimGray
    Public dtOption_Color_Form_Color_R As Integer = System.Drawing.Color.DimGray.R
    Public dtOption_Color_Form_Color_G As Integer = System.Drawing.Color.DimGray.G
    Public dtOption_Color_Form_Color_B As Integer = System.Drawing.Color.DimGray.B
    Public dtOption_Color_Form_Color_A As Integer = System.Drawing.Color.DimGray.A

    ''' <summary>
    ''' Form text colour: number 130 is White in dtColor, so the name and the four components all
    ''' come from Color.White.
    ''' </summary>
    Public dtOption_Color_Form_Font_No As Integer = 130
    Public dtOption_Color_Form_Font_Name As String = "130 White"
    Public dtOption_Color_Form_Font As System.Drawing.Color = System.Drawing.Color.White
    Public dtOption_Color_Form_Font_R As Integer = System.Drawing.Color.White.R
    Public dtOption_Color_Form_Font_G As Integer = System.Drawing.Color.White.G
    Public dtOption_Color_Form_Font_B As Integer = System.Drawing.Color.White.B
    Public dtOption_Color_Form_Font_A As Integer = System.Drawing.Color.White.A

    '10
    Public dtOption_Color_Menu_Button_No As Integer = 43
    ''' <summary>
    ''' Menu buttons default to 43 Gray with 130 White text; number, name, colour and components
    ''' follow the same group rule as above.
    ''' </summary>
    Public dtOption_Color_Menu_Button_Name As String = "43 Gray"
    Public dtOption_Color_Menu_Button As System.Drawing.Color = System.Drawing.Color.Gray
    Public dtOption_Color_Menu_Button_R As Integer = System.Drawing.Color.Gray.R
    Public dtOption_Color_Menu_Button_G As Integer = System.Drawing.Color.Gray.G
    Public dtOption_Color_Menu_Button_B As Integer = System.Drawing.Color.Gray.B
    Public dtOption_Color_Menu_Button_A As Integer = System.Drawing.Color.Gray.A

    Public dtOption_Color_Menu_Button_Font_No As Integer = 130
    Public dtOption_Color_Menu_Button_Font_Name As String = "130 White"
    Public dtOption_Color_Menu_Button_Font As System.Drawing.Color = System.Drawing.Color.White
    Public dtOption_Color_Menu_Button_Font_R As Integer = System.Drawing.Color.White.R
    Public dtOption_Color_Menu_Button_Font_G As Integer = System.Drawing.Color.White.G
    Public dtOption_Color_Menu_Button_Font_B As Integer = System.Drawing.Color.White.B
    Public dtOption_Color_Menu_Button_Font_A As Integer = System.Drawing.Color.White.A

    '11
    Public dtOption_Color_Shcat_Button_No As Integer = 73
    ''' <summary>
    ''' A second button type defaults to 73 Maroon with 50 Ivory text.
    ''' </summary>
    Public dtOption_Color_Shcat_Button_Name As String = "73 Maroon"
    Public dtOption_Color_Shcat_Button As System.Drawing.Color = System.Drawing.Color.Maroon
    Public dtOption_Color_Shcat_Button_R As Integer = System.Drawing.Color.Maroon.R
    Public dtOption_Color_Shcat_Button_G As Integer = System.Drawing.Color.Maroon.G
    Public dtOption_Color_Shcat_Button_B As Integer = System.Drawing.Color.Maroon.B
    Public dtOption_Color_Shcat_Button_A As Integer = System.Drawing.Color.Maroon.A

    Public dtOption_Color_Shcat_Button_Font_No As Integer = 50
    Public dtOption_Color_Shcat_Button_Font_Name As String = "50 Ivory"
    Public dtOption_Color_Shcat_Button_Font As System.Drawing.Color = System.Drawing.Color.Ivory
    Public dtOption_Color_Shcat_Button_Font_R As Integer = System.Drawing.Color.Ivory.R
    Public dtOption_Color_Shcat_Button_Font_G As Integer = System.Drawing.Color.Ivory.G
    Public dtOption_Color_Shcat_Button_Font_B As Integer = System.Drawing.Color.Ivory.B
    Public dtOption_Color_Shcat_Button_Font_A As Integer = System.Drawing.Color.Ivory.A

    '20 文字色
    Public dtOption_Color_Index_Group_Font_No As Integer = 9
    ''' <summary>
    ''' Group text colour; 9 Blue is also the default text colour of the folder and file entries
    ''' below.
    ''' </summary>
    Public dtOption_Color_Index_Group_Font_Name As String = "9 Blue"
    Public dtOption_Color_Index_Group_Font As System.Drawing.Color = System.Drawing.Color.Blue
    Public dtOption_Color_Index_Group_Font_R As Integer = System.Drawing.Color.Blue.R
    Public dtOption_Color_Index_Group_Font_G As Integer = System.Drawing.Color.Blue.G
    Public dtOption_Color_Index_Group_Font_B As Integer = System.Drawing.Color.Blue.B
    Public dtOption_Color_Index_Group_Font_A As Integer = System.Drawing.Color.Blue.A


    '10
    Public dtOption_Color_Index_Folder_Back_No As Integer = 68
    ''' <summary>
    ''' Folder entries default to a 68 LightYellow background with 9 Blue text.
    ''' </summary>
    Public dtOption_Color_Index_Folder_Back_Name As String = "68 LightYellow"
    Public dtOption_Color_Index_Folder_Back As System.Drawing.Color = System.Drawing.Color.LightYellow
    Public dtOption_Color_Index_Folder_Back_R As Integer = System.Drawing.Color.LightYellow.R
    Public dtOption_Color_Index_Folder_Back_G As Integer = System.Drawing.Color.LightYellow.G
    Public dtOption_Color_Index_Folder_Back_B As Integer = System.Drawing.Color.LightYellow.B
    Public dtOption_Color_Index_Folder_Back_A As Integer = System.Drawing.Color.LightYellow.A
    '20 文字色
    Public dtOption_Color_Index_Folder_Font_No As Integer = 9
    Public dtOption_Color_Index_Folder_Font_Name As String = "9 Blue"
    Public dtOption_Color_Index_Folder_Font As System.Drawing.Color = System.Drawing.Color.Blue
    Public dtOption_Color_Index_Folder_Font_R As Integer = System.Drawing.Color.Blue.R
    Public dtOption_Color_Index_Folder_Font_G As Integer = System.Drawing.Color.Blue.G
    Public dtOption_Color_Index_Folder_Font_B As Integer = System.Drawing.Color.Blue.B
    Public dtOption_Color_Index_Folder_Font_A As Integer = System.Drawing.Color.Blue.A

    'IndexFile
    '10　バック色
    Public dtOption_Color_Index_File_Back_No As Integer = 85
    ''' <summary>
    ''' File entries default to an 85 MistyRose background with 9 Blue text.
    ''' </summary>
    Public dtOption_Color_Index_File_Back_Name As String = "85 MistyRose"
    Public dtOption_Color_Index_File_Back As System.Drawing.Color = System.Drawing.Color.MistyRose
    Public dtOption_Color_Index_File_Back_R As Integer = System.Drawing.Color.MistyRose.R
    Public dtOption_Color_Index_File_Back_G As Integer = System.Drawing.Color.MistyRose.G
    Public dtOption_Color_Index_File_Back_B As Integer = System.Drawing.Color.MistyRose.B
    Public dtOption_Color_Index_File_Back_A As Integer = System.Drawing.Color.MistyRose.A
    '20 文字色
    Public dtOption_Color_Index_File_Font_No As Integer = 9
    Public dtOption_Color_Index_File_Font_Name As String = "9 Blue"
    Public dtOption_Color_Index_File_Font As System.Drawing.Color = System.Drawing.Color.Blue
    Public dtOption_Color_Index_File_Font_R As Integer = System.Drawing.Color.Blue.R
    Public dtOption_Color_Index_File_Font_G As Integer = System.Drawing.Color.Blue.G
    Public dtOption_Color_Index_File_Font_B As Integer = System.Drawing.Color.Blue.B
    Public dtOption_Color_Index_File_Font_A As Integer = System.Drawing.Color.Blue.A

    'Delete_file
    Public dtOption_Color_Index_Delete_Back_No As Integer = 12
    ''' <summary>
    ''' Deleted entries default to a 12 BurlyWood background with 119 Snow text.
    ''' </summary>
    Public dtOption_Color_Index_Delete_Back_Name As String = "12 BurlyWood"
    Public dtOption_Color_Index_Delete_Back As System.Drawing.Color = System.Drawing.Color.BurlyWood
    Public dtOption_Color_Index_Delete_Back_R As Integer = System.Drawing.Color.BurlyWood.R
    Public dtOption_Color_Index_Delete_Back_G As Integer = System.Drawing.Color.BurlyWood.G
    Public dtOption_Color_Index_Delete_Back_B As Integer = System.Drawing.Color.BurlyWood.B
    Public dtOption_Color_Index_Delete_Back_A As Integer = System.Drawing.Color.BurlyWood.A

    Public dtOption_Color_Index_Delete_Font_No As Integer = 119
    Public dtOption_Color_Index_Delete_Font_Name As String = "119 Snow"
    Public dtOption_Color_Index_Delete_Font As System.Drawing.Color = System.Drawing.Color.Snow
    Public dtOption_Color_Index_Delete_Font_R As Integer = System.Drawing.Color.Snow.R
    Public dtOption_Color_Index_Delete_Font_G As Integer = System.Drawing.Color.Snow.G
    Public dtOption_Color_Index_Delete_Font_B As Integer = System.Drawing.Color.Snow.B
    Public dtOption_Color_Index_Delete_Font_A As Integer = System.Drawing.Color.Snow.A

    'hold_file
    Public dtOption_Color_Index_Hold_Back_No As Integer = 115
    ''' <summary>
    ''' Held entries default to a 115 Silver background; their text colour, 85 MistyRose, is the
    ''' same number as the file background above.
    ''' </summary>
    Public dtOption_Color_Index_Hold_Back_Name As String = "115 Silver"
    Public dtOption_Color_Index_Hold_Back As System.Drawing.Color = System.Drawing.Color.Silver
    Public dtOption_Color_Index_Hold_Back_R As Integer = System.Drawing.Color.Silver.R
    Public dtOption_Color_Index_Hold_Back_G As Integer = System.Drawing.Color.Silver.G
    Public dtOption_Color_Index_Hold_Back_B As Integer = System.Drawing.Color.Silver.B
    Public dtOption_Color_Index_Hold_Back_A As Integer = System.Drawing.Color.Silver.A
    '20 文字色
    Public dtOption_Color_Index_Hold_Font_No As Integer = 85
    Public dtOption_Color_Index_Hold_Font_Name As String = "85 MistyRose"
    Public dtOption_Color_Index_Hold_Font As System.Drawing.Color = System.Drawing.Color.MistyRose
    Public dtOption_Color_Index_Hold_Font_R As Integer = System.Drawing.Color.MistyRose.R
    Public dtOption_Color_Index_Hold_Font_G As Integer = System.Drawing.Color.MistyRose.G
    Public dtOption_Color_Index_Hold_Font_B As Integer = System.Drawing.Color.MistyRose.B
    Public dtOption_Color_Index_Hold_Font_A As Integer = System.Drawing.Color.MistyRose.A

    ''' <summary>
    ''' The selected entry defaults to 43 Gray, the same number as the menu buttons, with 85
    ''' MistyRose text.
    ''' </summary>
    Public dtOption_Color_Index_Select_Back_No As Integer = 43
    Public dtOption_Color_Index_Select_Back_Name As String = "43 Gray"
    Public dtOption_Color_Index_Select_Back As System.Drawing.Color = System.Drawing.Color.Gray
    Public dtOption_Color_Index_Select_Back_R As Integer = System.Drawing.Color.Gray.R
    Public dtOption_Color_Index_Select_Back_G As Integer = System.Drawing.Color.Gray.G
    Public dtOption_Color_Index_Select_Back_B As Integer = System.Drawing.Color.Gray.B
    Public dtOption_Color_Index_Select_Back_A As Integer = System.Drawing.Color.Gray.A
    Public dtOption_Color_Index_Select_Font_No As Integer = 85
    Public dtOption_Color_Index_Select_Font_Name As String = "85 MistyRose"
    Public dtOption_Color_Index_Select_Font As System.Drawing.Color = System.Drawing.Color.MistyRose
    Public dtOption_Color_Index_Select_Font_R As Integer = System.Drawing.Color.MistyRose.R
    Public dtOption_Color_Index_Select_Font_G As Integer = System.Drawing.Color.MistyRose.G
    Public dtOption_Color_Index_Select_Font_B As Integer = System.Drawing.Color.MistyRose.B
    Public dtOption_Color_Index_Select_Font_A As Integer = System.Drawing.Color.MistyRose.A

    'Program  WorkTable****************************************************
    Public dcWindows_Size_Mode As Integer             'Program Windows Size Mode % 100

    ''' <summary>
    ''' Screen and window geometry work values. None has an initializer, so the integers start at 0
    ''' and the two String fields at Nothing until some code measures and stores them.
    ''' </summary>
    Public dcWindows_Maximized_Height As Integer
    Public dcWindows_Maximized_Width As Integer

    Public dcWindows_Max_Height As Integer          '使用可能高さ
    Public dcWindows_Max_Width As Integer           '使用可能幅

    Public dcWindows_Top As Integer                 '上端の位置
    Public dcWindows_Top_020 As Integer             '最小上端の位置
    Public dcWindows_Close_Top As Integer            '最小上端の位置
    Public dcWindows_Left As Integer                '左端の位置
    Public dcWindows_Right As Integer               '右端の位置
    Public dcWindows_Height As Integer              '高さ
    Public dcWindows_Width As Integer               '幅
    Public dcWindows_Form As String                 'Form Mod
    Public dcWindows_Request As String              '操作要求(Reqest） 0 Mode

    'Program  WorkTable**************************************************** 
    Public dsMsgOK_ID As Char                       'ID
    ''' <summary>
    ''' Six answer slots, indexes 0 to 5, since the declared bound is the last index.
    ''' </summary>
    Public dsMsgOK_Msg(5) As String                 'unswer
    Public dsMsgOK_Text As String                   '押されたボタン（IDialogResultを文字列にしたもの）
    Public dsMsgOK_Anser As String                  'unswer

    Public dsMsgDialog_Msg As String               'unswer
    Public dsMsgDialog_Anser As String             'unswer
    ''' <summary>
    ''' Point is a structure, so this starts as (0, 0), not Nothing.
    ''' </summary>
    Public dsMsgDialog_Mouse_Point As Drawing.Point

    'Program*****************************************************************
    'Page & INDEX***********************************************************
    'Page　Data************************************************************************************
    'Page アクティブINDEX 件数
    'Page ボタン
    '/////////////////////////////////////////////////////////////////////////////////////////
    Public dtPage_Form_Top As Integer
    Public dtPage_Form_Left As Integer
    Public dtPage_Form_Height As Integer
    Public dtPage_Form_Width As Integer
    ''' <summary>
    ''' Sixteen slots, 0 to 15, the same size as dtPage_Button_Entry below.
    ''' </summary>
    Public dtPage_Form_Button_Entry(15) As Integer           'Entry№
    ''' <summary>
    ''' Color fields with no initializer start as Color.Empty, a value distinct from any named
    ''' colour; IsEmpty tells whether one was ever set.
    ''' </summary>
    Public dtPage_Form_Button_Menu_Color As System.Drawing.Color
    Public dtPage_Form_Button_Color As System.Drawing.Color 'Back Collor
    Public dtPage_Form_Button_Name As String                 'Button Set
    Public dtPage_Form_Button_HDR As String                  'Button Hedder
    Public dtPage_Form_Button_Mode As Char                   'Page Button Mode

    'Page Index Entry
    Public dtPage_Form_Select_Entry As Integer          'Select Entry №
    ''' <summary>
    ''' Page loop, process, last and maximum entry numbers, all 0 until set.
    ''' </summary>
    Public dtPage_Form_Page_Loop_Entry As Integer             'ループEntry №
    Public dtPage_Form_Page_Proc_Entry As Integer             'Entry №
    Public dtPage_Form_Page_Last_Entry As Integer            '最終Entry №
    Public dtPage_Form_Page_Max_Entry As Integer             '最大Entry №
    Public dtPage_Form_Page_Start_Entry As Integer
    Public dtPage_Form_Page_Ended_Entry As Integer
    'Page_Call　call Form
    Public dtPage_Call_Mode As Char
    ''' <summary>
    ''' The call mode and index flags are Chars that start as ChrW(0).
    ''' </summary>
    Public dtPage_Call_Index As Char
    Public dtPage_Call_Select_Entry As Integer            'Select Entry №
    Public dtPage_Call_Form_Top As Integer
    Public dtPage_Call_Form_Left As Integer
    Public dtPage_Call_Form_Width As Integer
    Public dtPage_Call_Form_Page_Entry As Integer          'Select Page Entry №
    ''' <summary>
    ''' Return values of a page call: a page number plus a start, end and make entry range, the same
    ''' three-part range shape as the group record.
    ''' </summary>
    Public dtPage_Return_Page_Entry As Integer             '戻りPage Entry №
    Public dtPage_Return_Index_Start_Entry As Integer         '戻り　開始 Index Entry №
    Public dtPage_Return_Index_Ended_Entry As Integer         '戻り　終了 Index Entry №
    Public dtPage_Return_Index_Make_Entry As Integer          '戻り　作成 Index Entry №
    'Page Menu
    Public dtPage_Select_Entry As Integer             '移動Grooup Entry №
    ''' <summary>
    ''' Page menu work numbers; all start at 0 and the button mode at ChrW(0).
    ''' </summary>
    Public dtPage_Entry As Integer             '一覧Page Entry №
    Public dtPage_Page_Max_Entry As Integer             '最大Page Entry №
    Public dtPage_Page_Entry As Integer       '現在Page Entry №
    Public dtPage_Index_Entry As Integer      'Index Form 変更Index №
    Public dtPage_Button_Mode As Char         'DOWN/UP Mode
    Public dtPage_Button_HDR As String        'Index Hedder
    Public dtPage_Button_Name As String      '名称
    Public dtPage_Button_Color As System.Drawing.Color
    Public dtPage_Button_Menu_Color As System.Drawing.Color

    ''' <summary>
    ''' Here the maximum is also the last index of dtPage_Button_Entry and dtPage_Button_Page_Entry,
    ''' so each has exactly 16 slots, 0 to 15, and a loop from 0 to dtPage_Button_Max_Entry stays
    ''' inside both arrays.
    ''' </summary>
    Public dtPage_Button_Max_Entry As Integer = 15                    'Page Menu Button MAX  ↑↓＋15
    Public dtPage_Button_Entry(15) As Integer
    Public dtPage_Button_Page_Entry(15) As Integer
    'Page Index
    Public dtPage_List_Page As Integer                       'List Page
    ''' <summary>
    ''' List page range and the running Top and Height values used for index placement; dtPage_Top
    ''' is the only one given a starting value, 0.
    ''' </summary>
    Public dtPage_List_Start_Page As Integer
    Public dtPage_List_Ended_Page As Integer
    Public dtPage_Proc_Entry As Integer
    Public dtPage_Top As Integer = 0                         'List Page
    Public dtPage_Height As Integer                         'INDEX Height
    Public dtPage_Next_Top As Integer                        'INDEX Top
    Public dtPage_Last_Entry As Integer                      'Last Entry №
    ''' <summary>
    ''' Forty entries per page, the same count as the 40 numbered dtIndex_Form_*_Mode and _Entry
    ''' pairs and dtIndex_Form_Control_Entry below.
    ''' </summary>
    Public dtPage_Index_Max_Entry As Integer = 40           'Page 最大　Index 件数
    Public dtPage_Max_Entry As Integer = 300                'Page　件数　↑↓＋15
    ''' <summary>
    ''' 302 slots, indexes 0 to 301, two more than dtPage_Max_Entry; the bound is a literal, so
    ''' raising the maximum needs the bound raised too.
    ''' </summary>
    Public dtPage(300 + 1) As Dummy_Page
    Public dtPage_Make_Entry As Integer

    'Menu Panel***********************************************************************************
    'Menu　Index Mode
    'Menu　Index Entry  
    'Menu  Page       
    'Menu  Page Button(up-down)△▽
    'Menu  PageButon Mode
    'Menu  INIDEX Button▽
    'Menu  Index ChDBBAG
    'Menu  Index Anchor
    'Menu  Control Knopｋ

    'State Form*********************************************************************
    'Page Index 
    'Page
    'Page  Button
    'Page  Menu
    'Group  Entry
    'Index Button
    'Index Menu　　　　　
    'Index Anchor
    'Index Drop
    'File Control

    'Setup********************************************************************************
    'Re Size Mode

    Public dtGroup_Proc_Index_Entry As Integer = 0              'Page Index Entry
    ''' <summary>
    ''' Group work numbers; all start at 0, and dtGroup_Max_Entry 200 is the stated limit of the
    ''' table below.
    ''' </summary>
    Public dtGroup_Proc_Index_Make_Entry As Integer = 0         'Page Index make Entry
    Public dtGroup_Proc_Entry As Integer = 0              'Current Group
    Public dtGroup_Entry As Integer = 0                   'Group Max Entry №
    Public dtGroup_Last_Entry As Integer = 0              'Groupの種類の前分
    Public dtGroup_Max_Entry As Integer = 200
    ''' <summary>
    ''' 202 slots, 0 to 201, against a stated maximum of 200.
    ''' </summary>
    Public dtGroup(200 + 1) As Dummy_Use_Group
    'INDEX_Data****************************************************************************

    Public dtIndex_Entry As Integer = 0               'Index Entry №(check Entry №)
    ''' <summary>
    ''' Index entry counters, all 0 at start. They are independent integers, so any relation between
    ''' them, such as a start not exceeding an end, is kept only by the code that assigns them.
    ''' </summary>
    Public dtIndex_Check_Entry As Integer = 0         'Index Check Entry  Table Loat Entry
    Public dtIndex_Resave_Entry As Integer = 0        'Index tempToFile Starate Entry
    Public dtIndex_Make_Entry As Integer = 0         'Index tempToFile Starate Entry
    Public dtIndex_No As Integer = 0                  'Index Data Chek №
    Public dtIndex_Proc_Entry As Integer = 0              'Index Data Chek №
    Public dtIndex_Copy_Entry As Integer = 0              'Index 
    Public dtIndex_Proc_00_Entry As Integer = 0              'Index Data Start №
    Public dtIndex_Proc_01_Entry As Integer = 0              'Index Data Ended №
    Public dtIndex_Last_Entry As Integer = 0          '次の　Entry №
    Public dtIndex_Mast_Last_Entry As Integer      '最終Entry №
    Public dtIndex_Save_Last_Entry As Integer      '最終Entry №
    Public dtIndex_DROP_Entry As Integer
    Public dtIndex_Page_Entry As Integer

    ''' <summary>
    ''' Stated limits of the master and save tables; both 600.
    ''' </summary>
    Public dtIndex_Mast_Max_Entry As Integer = 600      '最大Entry
    Public dtIndex_Save_Max_Entry As Integer = 600      '最大Entry

    ''' <summary>
    ''' Three parallel tables of 602 slots each. Assigning one element to another copies the
    ''' structure; assigning a whole array variable, such as dtIndex_Save = dtIndex, would instead
    ''' make both names refer to one array, so copying between tables is done element by element.
    ''' </summary>
    Public dtIndex(600 + 1) As Dummy_Index        'Index Data Use  Cont
    Public dtIndex_Mast(600 + 1) As Dummy_Index   'Index View
    Public dtIndex_Save(600 + 1) As Dummy_Index   'Index Save
    ''' <summary>
    ''' 101 slots, 0 to 100, one fewer than the dtDrop table, which is declared with 100 + 1.
    ''' </summary>
    Public dtIndex_Drop(100) As Dummy_Index   'Index Drop
    ''' <summary>
    ''' Single scratch records; each is its own value, unrelated to any table element until assigned
    ''' from one.
    ''' </summary>
    Public dtIndex_Dmy_00 As Dummy_Index
    Public dtIndex_Dmy_01 As Dummy_Index
    Public dtIndex_00_Anchor As Char              'Anchor
    Public dtIndex_01_Anchor As Char              'Anchor
    Public dfIndex_Form_Left As Integer = 0       'Index Form Left

    ''' <summary>
    ''' Forty matches the count of numbered Mode and Entry fields below and dtPage_Index_Max_Entry.
    ''' </summary>
    Public dtIndex_Form_Control_Entry As Integer = 40      'Page Index Max Entey
    ''' <summary>
    ''' Forty separate mode flags, one per numbered slot, each starting as "O". They are not an
    ''' array, so slot n's flag is reached only by its own name.
    ''' </summary>
    Public dtIndex_Form_001_Mode As Char = "O"         'Dummy Index 001 Mode
    Public dtIndex_Form_002_Mode As Char = "O"         'Dummy Index 002 Mode
    Public dtIndex_Form_003_Mode As Char = "O"         'Dummy Index 003 Mode
    Public dtIndex_Form_004_Mode As Char = "O"         'Dummy Index 004 Mode
    Public dtIndex_Form_005_Mode As Char = "O"         'Dummy Index 005 Mode
    Public dtIndex_Form_006_Mode As Char = "O"         'Dummy Index 006 Mode
    Public dtIndex_Form_007_Mode As Char = "O"         'Dummy Index 007 Mode
    Public dtIndex_Form_008_Mode As Char = "O"         'Dummy Index 008 Mode
    Public dtIndex_Form_009_Mode As Char = "O"         'Dummy Index 009 Mode
    Public dtIndex_Form_010_Mode As Char = "O"         'Dummy Index 010 Mode
    Public dtIndex_Form_011_Mode As Char = "O"         'Dummy Index 011 Mode
    Public dtIndex_Form_012_Mode As Char = "O"         'Dummy Index 012 Mode
    Public dtIndex_Form_013_Mode As Char = "O"         'Dummy Index 013 Mode
    Public dtIndex_Form_014_Mode As Char = "O"         'Dummy Index 014 Mode
    Public dtIndex_Form_015_Mode As Char = "O"         'Dummy Index 015 Mode
    Public dtIndex_Form_016_Mode As Char = "O"         'Dummy Index 016 Mode
    Public dtIndex_Form_017_Mode As Char = "O"         'Dummy Index 017 Mode
    Public dtIndex_Form_018_Mode As Char = "O"         'Dummy Index 018 Mode
    Public dtIndex_Form_019_Mode As Char = "O"         'Dummy Index 019 Mode
    Public dtIndex_Form_020_Mode As Char = "O"         'Dummy Index 020 Mode
    Public dtIndex_Form_021_Mode As Char = "O"         'Dummy Index 021 Mode
    Public dtIndex_Form_022_Mode As Char = "O"         'Dummy Index 022 Mode
    Public dtIndex_Form_023_Mode As Char = "O"         'Dummy Index 023 Mode
    Public dtIndex_Form_024_Mode As Char = "O"         'Dummy Index 024 Mode
    Public dtIndex_Form_025_Mode As Char = "O"         'Dummy Index 025 Mode
    Public dtIndex_Form_026_Mode As Char = "O"         'Dummy Index 026 Mode
    Public dtIndex_Form_027_Mode As Char = "O"         'Dummy Index 027 Mode
    Public dtIndex_Form_028_Mode As Char = "O"         'Dummy Index 028 Mode
    Public dtIndex_Form_029_Mode As Char = "O"         'Dummy Index 029 Mode
    Public dtIndex_Form_030_Mode As Char = "O"         'Dummy Index 030 Mode
    Public dtIndex_Form_031_Mode As Char = "O"         'Dummy Index 031 Mode
    Public dtIndex_Form_032_Mode As Char = "O"         'Dummy Index 032 Mode
    Public dtIndex_Form_033_Mode As Char = "O"         'Dummy Index 033 Mode
    Public dtIndex_Form_034_Mode As Char = "O"         'Dummy Index 034 Mode
    Public dtIndex_Form_035_Mode As Char = "O"         'Dummy Index 035 Mode
    Public dtIndex_Form_036_Mode As Char = "O"         'Dummy Index 036 Mode
    Public dtIndex_Form_037_Mode As Char = "O"         'Dummy Index 037 Mode
    Public dtIndex_Form_038_Mode As Char = "O"         'Dummy Index 038 Mode
    Public dtIndex_Form_039_Mode As Char = "O"         'Dummy Index 039 Mode
    Public dtIndex_Form_040_Mode As Char = "O"         'Dummy Index 040 Mode

    ''' <summary>
    ''' Index form position and the two mode texts; no initializers, so 0 and Nothing until set.
    ''' </summary>
    Public dtIndex_Form_Top As Integer            'Index Top
    Public dtIndex_Form_Mod As String             'Index Form　Mode
    Public dtIndex_Form_Proc_Mode As String       'Index 処理MODEの状態
    ''' <summary>
    ''' Forty separate entry numbers, one per numbered slot, all starting at 0 and each paired by
    ''' number with the mode flag of the same slot above.
    ''' </summary>
    Public dtIndex_Form_001_Entry As Integer           'Dummy Index 001 Entry №
    Public dtIndex_Form_002_Entry As Integer           'Dummy Index 002 Entry №
    Public dtIndex_Form_003_Entry As Integer           'Dummy Index 003 Entry №
    Public dtIndex_Form_004_Entry As Integer           'Dummy Index 004 Entry №
    Public dtIndex_Form_005_Entry As Integer           'Dummy Index 005 Entry №
    Public dtIndex_Form_006_Entry As Integer           'Dummy Index 006 Entry №
    Public dtIndex_Form_007_Entry As Integer           'Dummy Index 007 Entry №
    Public dtIndex_Form_008_Entry As Integer           'Dummy Index 008 Entry №
    Public dtIndex_Form_009_Entry As Integer           'Dummy Index 009 Entry №
    Public dtIndex_Form_010_Entry As Integer           'Dummy Index 010 Entry №
    Public dtIndex_Form_011_Entry As Integer           'Dummy Index 011 Entry №
    Public dtIndex_Form_012_Entry As Integer           'Dummy Index 012 Entry №
    Public dtIndex_Form_013_Entry As Integer           'Dummy Index 013 Entry №
    Public dtIndex_Form_014_Entry As Integer           'Dummy Index 014 Entry №
    Public dtIndex_Form_015_Entry As Integer           'Dummy Index 015 Entry №
    Public dtIndex_Form_016_Entry As Integer           'Dummy Index 016 Entry №
    Public dtIndex_Form_017_Entry As Integer           'Dummy Index 017 Entry №
    Public dtIndex_Form_018_Entry As Integer           'Dummy Index 018 Entry №
    Public dtIndex_Form_019_Entry As Integer           'Dummy Index 019 Entry №
    Public dtIndex_Form_020_Entry As Integer           'Dummy Index 020 Entry №
    Public dtIndex_Form_021_Entry As Integer           'Dummy Index 021 Entry №
    Public dtIndex_Form_022_Entry As Integer           'Dummy Index 022 Entry №
    Public dtIndex_Form_023_Entry As Integer           'Dummy Index 023 Entry №
    Public dtIndex_Form_024_Entry As Integer           'Dummy Index 024 Entry №
    Public dtIndex_Form_025_Entry As Integer           'Dummy Index 025 Entry №
    Public dtIndex_Form_026_Entry As Integer           'Dummy Index 026 Entry №
    Public dtIndex_Form_027_Entry As Integer           'Dummy Index 027 Entry №
    Public dtIndex_Form_028_Entry As Integer           'Dummy Index 028 Entry №
    Public dtIndex_Form_029_Entry As Integer           'Dummy Index 029 Entry №
    Public dtIndex_Form_030_Entry As Integer           'Dummy Index 030 Entry №
    Public dtIndex_Form_031_Entry As Integer           'Dummy Index 031 Entry №
    Public dtIndex_Form_032_Entry As Integer           'Dummy Index 032 Entry №
    Public dtIndex_Form_033_Entry As Integer           'Dummy Index 033 Entry №
    Public dtIndex_Form_034_Entry As Integer           'Dummy Index 034 Entry №
    Public dtIndex_Form_035_Entry As Integer           'Dummy Index 035 Entry №
    Public dtIndex_Form_036_Entry As Integer           'Dummy Index 036 Entry №
    Public dtIndex_Form_037_Entry As Integer           'Dummy Index 037 Entry №
    Public dtIndex_Form_038_Entry As Integer           'Dummy Index 038 Entry №
    Public dtIndex_Form_039_Entry As Integer           'Dummy Index 039 Entry №
    Public dtIndex_Form_040_Entry As Integer           'Dummy Index 040 Entry №

    ''' <summary>
    ''' Single Dummy_Index work records. Each is a value, so filling one from a table element and
    ''' then editing it leaves that element unchanged until the record is written back.
    ''' </summary>
    Public dtIndex_Update As Dummy_Index          'Form Adapter Data
    Public dtIndex_Param As Dummy_Index           'Use Adapter Data
    Public dtIndex_Init As Dummy_Index            'Use Adapter Data
    Public dtIndex_00 As Dummy_Index              'Adapter Data
    Public dtIndex_01 As Dummy_Index              'Adapter Data
    Public dtIndex_Back As Dummy_Index          'Use Adapter Data
    Public dtIndex_Property As Dummy_Index        'Proporty Adapter Data
    ''' <summary>
    ''' The one unused-slot template; its Image fields start as Nothing.
    ''' </summary>
    Public dtIndex_Not_Use As Dummy_Not_Use_Index  'Proporty Adapter Data 未使用クリア用
    'INDEX_Drop/Add***********************************************************************
    'Drop Folme Menu
    '      CLEAR
    'Drop INDEX Drop Menu
    '      CLEAR
    'Drop Folme Call
    Public dtDrop_Form_Call_Top As Integer = 0        '呼び出しTop
    ''' <summary>
    ''' Drop form call position and entry, all starting at 0.
    ''' </summary>
    Public dtDrop_Form_Call_Left As Integer = 0       '呼び出しLeft
    Public dtDrop_Form_Call_Entry As Integer = 0 '呼び出しEntry №
    ''' <summary>
    ''' Stated limit for the drop form. The dtDrop table declared below with bound 100 + 1 has 102
    ''' slots, indexes 0 to 101, while dtIndex_Drop above has 101.
    ''' </summary>
    Public dtDrop_Form_Max_Entry As Integer = 100
    Public dtDrop_Form_Meke_Entry As Integer
    Public dtDrop_Form_Index_Entry As Integer
    ''' <summary>
    ''' Starts as "O"; dtDrop_Form_Anchor has no initializer and starts as ChrW(0).
    ''' </summary>
    Public dtDrop_Form_Status As Char = "O"       'Drop Form Status State/Close
    Public dtDrop_Form_Anchor As Char
    'Drop Use
    Public dtDrop(100 + 1) As DDragDrop

    'Drop　Add
    Public dtDrop_Index_Entry As Integer
    'Drop　Status INDEX Call From
    Public dtDrop_Index_Status As Char
    'Drop　Data
    'Drop　Offset
    Public dtDrop_Index As DDragDrop
    'Drop Call Page_Call+ Drop status OK

    'Param Proc*****************************************************************************
    'Param Call
    Public dtParam_Make_Mode As Integer = 0                          'Param Make Mode
    'Param Result
    Public dtParam_Read_List As Integer                      'Dummy Param Amount
    Public dtParam_Read_Group As Integer                     'Dummy Param Amount
    Public dtParam_Check_Error As Integer                    'Dummy Param Amount

    '-------------------------------------------------------
    Public dsStart_Proc_Mode As String = "INIT"     'First Open mode [INIT]
    ''' <summary>
    ''' Start modes are upper-case text, "INIT" and "DEACT"; VB string comparison is case-sensitive
    ''' by default, so "Init" would not match "INIT".
    ''' </summary>
    Public dsStart_Loading_Mode As String = "DEACT"     'First Open mode [INIT]

    ''' <summary>
    ''' No initializer: the end mode and title are Nothing until set, while the save mode below
    ''' starts as "Non_Save".
    ''' </summary>
    Public dsEnded_Proc_Mode As String
    Public dsEnded_Form_Title As String
    Public dsEnded_Form_Mode_Save As String = "Non_Save"  'INISAVE/PARAMSAVE/Non_Save　Save ?

    'Processing Mode
    'Family Call
    'Main Form
    Public dtMain_Form_Top As Integer             '上端の位置
    ''' <summary>
    ''' Main form geometry, all 0 until set.
    ''' </summary>
    Public dtMain_Form_Left As Integer            '左端の位置
    Public dfMain_Form_Height As Integer             '高さ
    Public dtMain_Form_Width As Integer              '幅

    Public dtMain_Form_Mode As String = "PROC"            '処理中   ?　　PROC（処理中）　　　　TERM（終了）
    ''' <summary>
    ''' The two start on opposite values, "PROC" and "TERM", from the two-value set named in the
    ''' trailing comments.
    ''' </summary>
    Public dtMain_Form_Reyurn As String = "TERM"           '処理中   ?　　PROC（処理中）　　　　TERM（終了）

    ''' <summary>
    ''' Menu form page numbers and close time, 0 until set; the mode starts as upper-case "INIT".
    ''' </summary>
    Public dfMenu_Form_Proc_Page As Integer         'Page Use Amount
    Public dfMenu_Form_Last_Page As Integer         'Page Use Amount
    Public dfMenu_Form_Mode As String = "INIT"           'Page Index Mode
    Public dfMenu_Form_Menu_Close_Time As Integer   '2014　メニュー閉じるタイマー　TIME
    ' ➔ INDEX 下矢印発送 INIT⇔LOADING（Init⇒Loading 移行中)⇔LOADING（画面描画中） READY⇔CLOSE
    ' ・READY⇔CLOSE　メニュー が開いている時にボタンを押して閉じる動作を連続して発生させないよう、状態遷移を遮断します
    Public dtMenu_Form_Width As Integer             'Open時の幅           
    ''' <summary>
    ''' Starts as "O"; the quit and control requests below have no initializer and start as ChrW(0).
    ''' </summary>
    Public dtMenu_Form_Open_Reqest As Char = "O"     'メニュー表示リクエスト Index 下矢印要求状態(⇔)OPEN⇒DOWN⇒UP⇒ENDED▽ 
    Public dtMenu_Form_Windows_Mode As Integer
    Public dtMenu_Form_Quit_Reqest As Char
    Public dtMenu_Form_Control_Reqest As Char

    ''' <summary>
    ''' Starts as "Init" in mixed case, which under the default case-sensitive comparison differs
    ''' from the "INIT" used by dfMenu_Form_Mode and dsStart_Proc_Mode.
    ''' </summary>
    Public dtMenu_Form_Index_Make As String = "Init"               'Use Index Make State
    Public dtMenu_Form_Index_UP_Make As Char = "N"           'Use Index Make UP Mode
    Public dtMenu_Form_Index_DOWN_Make As Char = "N"         'Use Index Make DOWN Mode

    'MENUボタン 非表示状態⇒ INIT（INIT）⇔ INIT（INIT 移行中)⇔ READY（画面更新中） ⇔ＤＯＷＮ（下矢印）▽⇔MOVE（移動中）➔移動幅を超えたら　➔ＵＰ（上矢印）△

    Public dtMenu_Form_Status As String       'メニュー表示状態(⇔)
    ''' <summary>
    ''' Starts as "T"; dtMenu_Form_Status has no initializer and is Nothing until set.
    ''' </summary>
    Public dtMenu_Form_Index_Mode As String = "T"        'メニュー表示状態(⇔)

    ''' <summary>
    ''' These String modes start as two-letter "NO", while the Char modes beside them start as
    ''' one-letter "N", so tests on the two kinds must use different literals.
    ''' </summary>
    Public dfMenu_Form_Quit_Mode As String = "NO"
    Public dfMenu_Form_Left_Mode As String = "NO"
    Public dfMenu_Form_KeyS_Mode As String = "NO"         '押下状態
    Public dfMenu_Form_KeyS_Mode_Main As Char = "N"
    Public dfMenu_Form_KeyS_Mode_Sub As Char = "N"
    ''' <summary>
    ''' Key-press entry numbers, all starting at 0.
    ''' </summary>
    Public dfMenu_Form_KeyS_Entry As Integer = 0         '押下Entry
    Public dfMenu_Form_KeyS_Select_Entry As Integer = 0   '押下Select Entry
    Public dfMenu_Form_KeyS_Button_Entry As Integer = 0   '押下style　Entry
    Public dfMenu_Form_KeyS_Proc_Entry As Integer = 0     '処理中Entry
    Public dfMenu_Form_Page_Mode As String = "NO"         'Close Reqest 
    ''' <summary>
    ''' Width values for the menu form: 54 open, -2 closed and 2 at start. The Integer fields accept
    ''' negative values, so going from closed to open changes the width by 56.
    ''' </summary>
    Public dtMenu_Form_Width_Open As Integer = 54    'Open時の幅( 7.5% )         
    Public dtMenu_Form_Width_Close As Integer = -2     'Open時の幅( 7.5% )         
    Public dtMenu_Form_Width_Start As Integer = 2    'Open時の幅( 7.5% )         
    Public dfMenu_Form_Term_Timer_Mode As String = "Yes" 'TermTime Mode

    ''' <summary>
    ''' Menu form position: Top 2, Left -2 and Left_Start -2, with the open and close Left values
    ''' both 0.
    ''' </summary>
    Public dtMenu_Form_Top As Integer = 2            'Top 
    Public dtMenu_Form_Left As Integer = -2             'Left 7.5%   (0,2) 2,726.4 
    Public dtMenu_Form_Left_Start As Integer = -2             'Left 7.5%   (0,2) 2,726.4 
    Public dtMenu_Form_Left_Open As Integer = 0
    Public dtMenu_Form_Left_Close As Integer = 0
    Public dfMenu_Form_Height As Integer         'ウィンドウの高さの取得･設定
    ''' <summary>
    ''' Single-precision timer values starting at 0; the term mode starts as "N".
    ''' </summary>
    Public dfMenu_Form_Timer_0 As Single = 0            'Term Timer SET Time Mode=0
    Public dfMenu_Form_Timer_1 As Single = 0            'Term Timer Now Time 
    Public dfMenu_Form_Term_Mode As Char = "N"           'Timer Mode=[Y] 
    ''' <summary>
    ''' Index and menu close counters and waits, all starting at 0, with the index start time held
    ''' as a Single and the rest as Integers.
    ''' </summary>
    Public dfMenu_Form_Index_Close_Check_Count As Integer = 0       'Index Check Monitor
    Public dfMenu_Form_Index_Close_Timer As Integer = 0       'Index 待ち時間
    Public dfMenu_Form_Index_Close_Timer_Start As Single = 0       'Index 待ち時間
    Public dfMenu_Form_Index_Close_Timer_Now As Integer = 0       'Index TimerCheck
    Public dfMenu_Form_Menu_Close_Timer As Integer = 0     'META　待ち時間
    Public dfMenu_Form_Menu_Close_Timer_Now As Integer = 0       'META　待ち時間　NOW
    ''' <summary>
    ''' UP and DOWN flags both start as "N".
    ''' </summary>
    Public dtMenu_Form_DOWN_Mode As Char = "N"           'UP⇔DOWN Form 0 最初が 1
    Public dtMenu_Form_UP_Mode As Char = "N"           'UP⇔DOWN Form 0 最初が 1
    'Page
    Public dtMenu_Group_Proc_Entry As Integer = 0               '選択 Entry
    ''' <summary>
    ''' Menu group, page and index work numbers, all starting at 0; each is a separate field with no
    ''' link to the others.
    ''' </summary>
    Public dtMenu_Group_Loop_Entry As Integer = 0               '選択 Entry
    Public dtMenu_Group_Last_Entry As Integer = 0               '除算Entry
    Public dtMenu_Group_Max_Entry As Integer = 0
    Public dtMenu_Group_Index_Start_Entry As Integer = 0
    Public dtMenu_Group_Index_Proc_Entry As Integer = 0
    Public dtMenu_Group_Index_Ended_Entry As Integer = 0
    Public dtMenu_Group_Index_Make_Entry As Integer = 0
    Public dtMenu_Page_Proc_Entry As Integer = 0             'Group　↑無し startframes（ラインスタート）
    Public dtMenu_Page_Last_Entry As Integer = 0               '除算Entry
    Public dtMenu_Page_Max_Entry As Integer = 0
    Public dtMenu_Index_Work_Entry As Integer = 0             'Index 作業Entry
    Public dtMenu_Index_Loop_Entry As Integer = 0             'Index loop Entry
    Public dtMenu_Index_Check_Entry As Integer = 0           'Index Chek Entry
    Public dtMenu_Index_Select_Entry As Integer = 0           '移動Entry
    Public dtMenu_Index_Proc_Entry As Integer = 0
    Public dtMenu_Index_Last_Entry As Integer = 0             'Index 最終Entry
    Public dtMenu_Index_Max_Entry As Integer = 0

    'Control Sel Call
    Public dtMente_Select_Proc_Entry As Integer        '選択された Entry № Sel Call⇒return
    ''' <summary>
    ''' Selected and back entry numbers, 0 until set.
    ''' </summary>
    Public dtMente_Select_Back_Entry As Integer

    ''INDEX form***************************************************************************************

    Public dtMente_Form_Height As Integer
    ''' <summary>
    ''' The index form width starts at 68; its height has no initializer and starts at 0.
    ''' </summary>
    Public dtMente_Form_Width As Integer = 68

    ''' <summary>
    ''' Panel mode starts as "T", the same letter as dtMenu_Form_Index_Mode.
    ''' </summary>
    Public dtMente_Form_Panel_Mode As Char = "T"
    Public dtMente_Form_Control_Reqest As Char    'Page Menu Mode Open Close
    Public dtMente_Form_Index_Entey As Integer
    Public dtMente_Form_Index_Top As Integer
    Public dtMente_Form_Index_Left As Integer
    Public dtMenu_Index_Start_Entry As Integer
    Public dtMenu_Index_Ended_Entry As Integer
    Public dtMenu_Index_Make_Entry As Integer
    ''' <summary>
    ''' Starts as "Init", the same mixed-case text as dtMenu_Form_Index_Make.
    ''' </summary>
    Public dtMente_Form_Index_Make As String = "Init"               'Use Index Make State
    Public dtMente_Form_Index_DOWN_Mode As Char = "N"           'UP/DOWN
    Public dtMente_Form_Index_UP_Mode As Char = "N"           'UP/DOWN

    'Mente KeyS
    Public dfMente_Form_KeyS_Mode As String
    ''' <summary>
    ''' Key-press values for the index form; no initializers, so 0, Nothing or ChrW(0) until set.
    ''' </summary>
    Public dfMente_Form_KeyS_Proc_Entry As Integer
    Public dfMente_Form_KeyS_Button_Entry As Integer
    Public dfMente_Form_KeyS_Mode_Main As Char
    Public dfMente_Form_KeyS_Mode_Sub As Char

    'Mente Call
    Public dtMente_Call_Select_Entry As Integer
    ''' <summary>
    ''' Call values for the index form, 0 or Nothing until set.
    ''' </summary>
    Public dtMente_Call_Page_Entry As Integer
    Public dtMente_Call_Form_Top As Integer
    Public dtMente_Call_Form_Left As Integer
    Public dtMente_Call_Form_Return As String

    'Mente Group / Page / Index
    Public dtMente_Group_Proc_Entry As Integer = 0
    ''' <summary>
    ''' Group, page and index work numbers for the index form, one for one with the dtMenu_* set
    ''' above and likewise all starting at 0.
    ''' </summary>
    Public dtMente_Group_Loop_Entry As Integer = 0
    Public dtMente_Group_Last_Entry As Integer = 0
    Public dtMente_Group_Max_Entry As Integer = 0
    Public dtMente_Group_Index_Proc_Entry As Integer = 0
    Public dtMente_Group_Index_Start_Entry As Integer = 0
    Public dtMente_Group_Index_Ended_Entry As Integer = 0
    Public dtMente_Group_Index_Make_Entry As Integer = 0
    Public dtMente_Page_Proc_Entry As Integer = 0
    Public dtMente_Page_Last_Entry As Integer = 0
    Public dtMente_Page_Max_Entry As Integer = 0
    Public dtMente_Index_Work_Entry As Integer = 0
    Public dtMente_Index_Check_Entry As Integer = 0
    Public dtMente_Index_Loop_Entry As Integer = 0
    Public dtMente_Index_Proc_Entry As Integer = 0
    Public dtMente_Index_Select_Entry As Integer = 0
    Public dtMente_Index_Last_Entry As Integer = 0
    Public dtMente_Index_Max_Entry As Integer = 0

    'initialize Mode　Index
    Public dtMente_Index_ReSet_Entry As Integer
    'Button　表示
    'KEY　ボタン押下
    'Index Button Mode
    Public dfMente_Form_Key_Mode As String = "NO"          '押下状態
    ''' <summary>
    ''' dfMente_Form_Key_Mode above is a String starting "NO" while this similarly named dt field is
    ''' a Char starting "N"; they differ in prefix and type and are two separate values.
    ''' </summary>
    Public dtMente_Form_Key_Mode As Char = "N"
    Public dtMente_Form_Key_Botton_Entry As Integer
    Public dtMente_Form_Key_Index_Entry As Integer

    ''' <summary>
    ''' Delete entry and select flag, 0 and ChrW(0) until set.
    ''' </summary>
    Public dtMente_Index_Delete_Entry As Integer      'Index　END → Next Entry №    2014　Delete
    Public dtMente_Index_Select_Check As Char         'Index select

    Public dtMente_Button_Text As String               'Text
    ''' <summary>
    ''' Four numbered button texts beside dtMente_Button_Text, and below them start, end and make
    ''' entry numbers in the same three-part range shape used elsewhere.
    ''' </summary>
    Public dtMente_Button_Text_01 As String            'Text
    Public dtMente_Button_Text_02 As String            'Text
    Public dtMente_Button_Text_03 As String            'Text
    Public dtMente_Button_Text_04 As String            'Text
    Public dtMente_Index_Start_Entry As Integer       'Index 開始Entry №    2014　Start
    Public dtMente_Index_Ended_Entry As Integer       'Index 終了Entry №    2014　Ended
    Public dtMente_Index_Make_Entry As Integer       'Index 作成Entry №    2014　Ended

    ''' <summary>
    ''' A Char flag, ChrW(0) until set.
    ''' </summary>
    Public dtMente_Index_Anchor_Check As Char         'Index Data Change Check

    'Update　Root Form************************************************************************

    Public dtUpdate_Form_Call_Top As Integer
    ''' <summary>
    ''' Call position and width plus the index entry of the update form, all 0 until set.
    ''' </summary>
    Public dtUpdate_Form_Call_Left As Integer
    Public dtUpdate_Form_Call_Width As Integer
    Public dtUpdate_Form_Call_Index_Entry As Integer

    Public dtUpdate_Form_Top As Integer
    Public dtUpdate_Form_Left As Integer

    Public dtUpdate_Form_Mode As String
    Public dtUpdate_Form_Updata_Mode As String
    Public dtUpdate_Form_Return As Char
    Public dtUpdate_Form_Select_Icon As Char
    Public dtUpdate_Form_Select_Type As Char
    Public dtUpdate_Form_Select_Entry As Integer
    ''' <summary>
    ''' Two colour groups, one for background and one for text, each with a status number, a colour
    ''' number, a name, a Color and R, G, B and A. None has an initializer, so the Color starts as
    ''' Color.Empty and the components at 0, and code filling one member of a group needs to fill
    ''' the rest to keep it consistent.
    ''' </summary>
    Public dtUpdate_Form_After_Mode As Char          'Folder Kaku shori Mode
    Public dtUpdate_Form_After_Back_Color_Status As Integer
    Public dtUpdate_Form_After_Back_Color_No As Integer
    Public dtUpdate_Form_After_Back_Color_Name As String
    Public dtUpdate_Form_After_Back_Color As System.Drawing.Color
    Public dtUpdate_Form_After_Back_Color_R As Integer
    Public dtUpdate_Form_After_Back_Color_G As Integer
    Public dtUpdate_Form_After_Back_Color_B As Integer
    Public dtUpdate_Form_After_Back_Color_A As Integer
    Public dtUpdate_Form_After_Font_Color_Status As Integer
    Public dtUpdate_Form_After_Font_Color_No As Integer
    Public dtUpdate_Form_After_Font_Color_Name As String
    Public dtUpdate_Form_After_Font_Color As System.Drawing.Color
    Public dtUpdate_Form_After_Font_Color_R As Integer
    Public dtUpdate_Form_After_Font_Color_G As Integer
    Public dtUpdate_Form_After_Font_Color_B As Integer
    Public dtUpdate_Form_After_Font_Color_A As Integer

    'LoadLin Form***********************************************************************
    Public dtMsgForm_Proc_Msg As String
    ''' <summary>
    ''' Message text and control number start as Nothing and 0; the mode starts as an empty string.
    ''' </summary>
    Public dtMsgForm_Proc_Msg_Control As Integer
    Public dtMsgForm_Proc_Mode As String = ""

    'short MSG　表示******************************************************************* 
    'ToSetLongMsg
    Public dtShort_Mag_Mode As String
    ''' <summary>
    ''' Short message position and width, 0 until set; dtShort_Mag_Entry starts explicitly at 0.
    ''' </summary>
    Public dtShort_Mag_Top As Integer
    Public dtShort_Msg_Left As Integer
    Public dtShort_Msg_Width As Integer
    Public dtShort_Msg_Call_Proc As String
    Public dtShort_Mag_Entry As Integer = 0

    Public dtShort_Mag As String
    Public dtShort_Mag_Time As Integer
    Public dtShort_Mag_Wait_Timer As Integer

    ''' <summary>
    ''' Starts as "I".
    ''' </summary>
    Public dtShort_Wait As Char = "I"          'D-Active, ActiveTimor
    Public dtShort_Msg_Max_Entry As Integer = 30
    ''' <summary>
    ''' 32 slots, indexes 0 to 31, against a stated maximum of 30.
    ''' </summary>
    Public dtShort_Data(30 + 1) As DUmmy_dtShort
    Public dtShort_Msg_Loop As Integer          'MSG NO

    'LFet Menu Form************************************************************************
    Public dtLeft_Form_Req_Top As Integer
    ''' <summary>
    ''' Left menu form values; all 0 or Nothing until set, while the process mode starts as "N".
    ''' </summary>
    Public dtLeft_Form_Req_Left As Integer
    Public dtLeft_Form_Req_Menu_Entry As Integer
    Public dtLeft_Form_Call_Width As Integer
    Public dtLeft_Form_Height As Integer
    Public dtLeft_Form_Width As Integer
    Public dtLeft_Form_Entry As Integer
    Public dtLeft_Form_Select As Integer
    Public dtLeft_Form_Title As String
    Public dtLeft_Form_Proc_Mode As Char = "N"
    ''' <summary>
    ''' Here the maximum is also the last index, so dtLeft_Form_Menu and dtLeft_Form_Image each have
    ''' 11 slots, 0 to 10.
    ''' </summary>
    Public dtLeft_Form_Max_Entry As Integer = 10
    Public dtLeft_Form_Menu(10) As String
    Public dtLeft_Form_Image(10) As Integer

    'Colopr　form***************************************************************************
    Public dtColor_Form_Top As Integer
    ''' <summary>
    ''' The colour form starts with status "TERM"; its position, mode and return number start at 0.
    ''' </summary>
    Public dtColor_Form_Left As Integer
    Public dtColor_Form_Status As String = "TERM"
    Public dtColor_Form_Call_Left As Integer
    Public dtColor_Form_Select_Mode As Integer
    Public dtColor_Form_Return As Integer
    Public dtColor_Form_Color_Title As String       'Form Title
    ''' <summary>
    ''' Input, output and select colour sets, each a Color with its number, name and four
    ''' components; all start as Color.Empty, 0 or Nothing, and each set has to be kept consistent
    ''' by the code that fills it.
    ''' </summary>
    Public dtColor_Form_Input_Back_Color As System.Drawing.Color
    Public dtColor_Form_Input_Back_Color_No As Integer
    Public dtColor_Form_Input_Back_Color_Name As String
    Public dtColor_Form_Input_Back_Color_R As Integer
    Public dtColor_Form_Input_Back_Color_G As Integer
    Public dtColor_Form_Input_Back_Color_B As Integer
    Public dtColor_Form_Input_Back_Color_A As Integer
    Public dtColor_Form_Input_Font_Color_No As Integer
    Public dtColor_Form_Input_Font_Color_Name As String
    Public dtColor_Form_Input_Font_Color As System.Drawing.Color
    Public dtColor_Form_Input_Font_Color_R As Integer
    Public dtColor_Form_Input_Font_Color_G As Integer
    Public dtColor_Form_Input_Font_Color_B As Integer
    Public dtColor_Form_Input_Font_Color_A As Integer
    Public dtColor_Form_Output_Back_Color As System.Drawing.Color
    Public dtColor_Form_Output_Back_Color_No As Integer
    Public dtColor_Form_Output_Back_Color_Name As String
    Public dtColor_Form_Output_Back_Color_R As Integer
    Public dtColor_Form_Output_Back_Color_G As Integer
    Public dtColor_Form_Output_Back_Color_B As Integer
    Public dtColor_Form_Output_Back_Color_A As Integer
    Public dtColor_Form_Output_Font_Color_No As Integer
    Public dtColor_Form_Output_Font_Color_Name As String
    Public dtColor_Form_Output_Font_Color As System.Drawing.Color
    Public dtColor_Form_Output_Font_Color_R As Integer
    Public dtColor_Form_Output_Font_Color_G As Integer
    Public dtColor_Form_Output_Font_Color_B As Integer
    Public dtColor_Form_Output_Font_Color_A As Integer

    Public dtColor_Form_Select_ComboBox As Integer

    Public dtColor_Form_Select_Back_Color_Status As Integer
    Public dtColor_Form_Select_Back_Color_No As Integer
    Public dtColor_Form_Select_Back_Color_Name As String
    Public dtColor_Form_Select_Back_Color As System.Drawing.Color
    Public dtColor_Form_Select_Back_Color_R As Integer
    Public dtColor_Form_Select_Back_Color_G As Integer
    Public dtColor_Form_Select_Back_Color_B As Integer
    Public dtColor_Form_Select_Back_Color_A As Integer
    Public dtColor_Form_Select_Font_Color_Status As Integer
    Public dtColor_Form_Select_Font_Color_No As Integer
    Public dtColor_Form_Select_Font_Color_Name As String
    Public dtColor_Form_Select_Font_Color As System.Drawing.Color
    Public dtColor_Form_Select_Font_Color_R As Integer
    Public dtColor_Form_Select_Font_Color_G As Integer
    Public dtColor_Form_Select_Font_Color_B As Integer
    Public dtColor_Form_Select_Font_Color_A As Integer

    'ButtonText Input Form************************************************************
    Public dtButton_Text_ORG As String
    ''' <summary>
    ''' Button text work values: the original, cut and right-hand texts, then Len and LenB counts
    ''' for several pieces, all starting as Nothing or 0.
    ''' </summary>
    Public dtButton_Text_CAT As String
    Public dtButton_Text_Right As String

    Public dtButton_Text_LenB As Integer
    Public dtButton_Text_File_Len As Integer
    Public dtButton_Text_Dir_Len As Integer
    Public dtButton_Text_File_LenB As Integer
    Public dtButton_Text_Dir_LenB As Integer
    Public dtButton_Text_Value As Integer
    Public dtButton_Text_ORG_Len As Integer
    Public dtButton_Text_ORG_LenB As Integer
    Public dtButton_Text_CAT_Len As Integer
    Public dtButton_Text_CAT_LenB As Integer
    Public dtButton_Text_SET_Len As Integer
    Public dtButton_Text_SET_LenB As Integer

    Public dtButton_Text As String

    '******Font width data***********************************************************
    Public dtFont_Dara_Entry As Integer
    ''' <summary>
    ''' Stated last row of the font table: dtFont is declared with bound 59 + 1, so it has 61 slots,
    ''' indexes 0 to 60, and the setup method fills rows 0 to 59 only.
    ''' </summary>
    Public dtFont_Dara_Max_Entry As Integer = 59
    Public dtFont(59 + 1) As Dmy_Index_Data

    '**Help**************************************************************
    Public piHelpForm_TopOpen As Integer = 22
    ''' <summary>
    ''' Help form placement: at Top 22 and Left 1000 with Height 780 and Width 960, its bottom edge
    ''' is at 802 and its right edge at 1960.
    ''' </summary>
    Public piHelpForm_LeftOpen As Integer = 1000
    Public piHelpForm_Height As Integer = 780
    Public piHelpForm_Width As Integer = 960
    Public dtHelpForm_Mode As String

    'Icon*****************************************************************************
    'Folder
    Public dtIcon_Form_Top As Integer
    ''' <summary>
    ''' Icon form position and selection values, 0 or ChrW(0) until set.
    ''' </summary>
    Public dtIcon_Form_Left As Integer
    Public dtIcon_Form_Call_Top As Integer
    Public dtIcon_Form_Call_Left As Integer
    Public dtIcon_Form_Call_Width As Integer

    Public dtIcon_Form_Index_Type As Char
    Public dtIcon_Form_Select_Entry As Integer
    Public dtIcon_Form_Return_Status As Integer
    Public dtIcon_Form_Select_Type As Char
    Public dtIcon_Folder_Entry As Integer = 0
    ''' <summary>
    ''' dtIcon_Folder has 51 slots, 0 to 50, while the stated last entry is 44.
    ''' </summary>
    Public dtIcon_Folder_Last_Entry As Integer = 44
    Public dtIcon_Folder(50) As Icon_Folder

    'ABC
    Public dtIcon_ABC_Entry As Integer = 0
    ''' <summary>
    ''' The letter string holds 26 characters, A to Z, at positions 0 to 25; dtIcon_ABC has 28
    ''' slots, 0 to 27.
    ''' </summary>
    Public dtIcon_ABC_Last_Entry As Integer = 26
    Public dtIcon_ABC_Name_Char As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Public dtIcon_ABC(26 + 1) As Icon_ABC         '26
    Public dtABC_Icon_Kaku As String
    Public dtABC_Icon_Kaku_ID As Char
    Public dtABC_Icon_Type As Char
    Public dtABC_Icon_Number As Integer
    'Image数
    Public dtIcon_Image_Entry As Integer = 0
    ''' <summary>
    ''' dtIcon_Image has 102 slots, 0 to 101, against a stated last entry of 100.
    ''' </summary>
    Public dtIcon_Image_Make_Entry As Integer = 0
    Public dtIcon_Image_Last_Entry As Integer = 100
    Public dtIcon_Image(100 + 1) As Icon_Image    '100enZero

    'Program
    Public dtIcon_Prog_Entry As Integer = 0
    ''' <summary>
    ''' dtIcon_Prog is declared with bound 101, the same number as its stated maximum, so it has 102
    ''' slots, 0 to 101.
    ''' </summary>
    Public dtIcon_Prog_Make_Entry As Integer = 0
    Public dtIcon_Prog_Max_Entry As Integer = 101
    Public dtIcon_Prog(101) As Icon_Prog

    'Image欠如チェック
    Structure Dmy_Image
        ''' <summary>
        ''' An image record held in dtImage; Name is a single Char, and a Structure may be declared
        ''' here mid-module with the same effect as at the top.
        ''' </summary>
        Dim Entry As Integer
        Dim Name As Char
        Dim Image As System.Drawing.Image
    End Structure
    Public dtImage_Entry As Integer
    ''' <summary>
    ''' dtImage has 102 slots, 0 to 101, against a stated maximum of 100.
    ''' </summary>
    Public dtImage_Last_Entry As Integer
    Public dtImage_Max_Entry As Integer = 100
    Public dtImage(100 + 1) As Dmy_Image

    'IconParam 
    'ユーザーマニュアル変数定義・// ******　IconParam　******************************
    Public dtParg_Icon_Kaku As String
    ''' <summary>
    ''' Icon parameter values, Nothing, ChrW(0) or 0 until set.
    ''' </summary>
    Public dtParg_Icon_Name As String
    Public dtParg_Icon_Retuen As Char
    Public dtParg_Icon_Type As Char
    Public dtParg_Icon_Number As Integer

    'LoadLin leftButtonDown****************************************************************************
    Public dtLoadlin_Form_Mode As Char
    ''' <summary>
    ''' Form and entry values for a debug display, Nothing, ChrW(0) or 0 until set.
    ''' </summary>
    Public dtControl_Dbbag_Form As Char
    Public dtControl_Debag_Index_Entry As Integer
    Public dtControl_Debag_Entry As Integer
    Public dtControl_Debag_List As String

    'Color/ ******　COLLOR　******************************
    Public dtColor_Entry As Integer = 0
    ''' <summary>
    ''' Both colour arrays have 136 slots, 0 to 135. The setup method fills 0 to 133, matching
    ''' dtColor_Max_Entry, so slots 134 and 135 stay Color.Empty and Nothing.
    ''' </summary>
    Public dtColor_Max_Entry As Integer = 133
    Public dtColor(133 + 2) As System.Drawing.Color
    Public dtColor_Name(133 + 2) As String

    ''' <summary>
    ''' One-time setup of tables and start-up facts, with no parameters; every result lands in
    ''' module fields. In order it fills drProgram_VerKey and drProgram_RegKey, the colour table,
    ''' and the font width table, then records the start time, the processing date, the display date
    ''' with weekday, the user name from SystemInformation.UserName and the host name from
    ''' Dns.GetHostName. Running it again rewrites the same table values; only the time, date, user
    ''' and host fields can change.
    ''' </summary>
    Public Sub Folder_Friend_Module_Table_Sub_First_Initilaize()

        Dim wrk_week As Integer
        ' Captures the current moment once on entry; the display date and weekday further down are
        ' both taken from this one value, so they always agree with each other.
        Dim dwYobi As DateTime = DateTime.Now

        Dim wrk_Msg As String

        ' Fills every version key slot from 0 to 40, in index order.
        drProgram_VerKey(0) = "<VER_KEY_00>"
        drProgram_VerKey(1) = "<VER_KEY_01>"
        drProgram_VerKey(2) = "<VER_KEY_02>"
        drProgram_VerKey(3) = "<VER_KEY_03>"
        drProgram_VerKey(4) = "<VER_KEY_04>"
        drProgram_VerKey(5) = "<VER_KEY_05>"
        drProgram_VerKey(6) = "<VER_KEY_06>"
        drProgram_VerKey(7) = "<VER_KEY_07>"
        drProgram_VerKey(8) = "<VER_KEY_08>"
        drProgram_VerKey(9) = "<VER_KEY_09>"
        drProgram_VerKey(10) = "<VER_KEY_10>"
        drProgram_VerKey(11) = "<VER_KEY_11>"
        drProgram_VerKey(12) = "<VER_KEY_12>"
        drProgram_VerKey(13) = "<VER_KEY_13>"
        drProgram_VerKey(14) = "<VER_KEY_14>"
        drProgram_VerKey(15) = "<VER_KEY_15>"
        drProgram_VerKey(16) = "<VER_KEY_16>"
        drProgram_VerKey(17) = "<VER_KEY_17>"
        drProgram_VerKey(18) = "<VER_KEY_18>"
        drProgram_VerKey(19) = "<VER_KEY_19>"
        drProgram_VerKey(20) = "<VER_KEY_20>"
        drProgram_VerKey(21) = "<VER_KEY_21>"
        drProgram_VerKey(22) = "<VER_KEY_22>"
        drProgram_VerKey(23) = "<VER_KEY_23>"
        drProgram_VerKey(24) = "<VER_KEY_24>"
        drProgram_VerKey(25) = "<VER_KEY_25>"
        drProgram_VerKey(26) = "<VER_KEY_26>"
        drProgram_VerKey(27) = "<VER_KEY_27>"
        drProgram_VerKey(28) = "<VER_KEY_28>"
        drProgram_VerKey(29) = "<VER_KEY_29>"
        drProgram_VerKey(30) = "<VER_KEY_30>"
        drProgram_VerKey(31) = "<VER_KEY_31>"
        drProgram_VerKey(32) = "<VER_KEY_32>"
        drProgram_VerKey(33) = "<VER_KEY_33>"
        drProgram_VerKey(34) = "<VER_KEY_34>"
        drProgram_VerKey(35) = "<VER_KEY_35>"
        drProgram_VerKey(36) = "<VER_KEY_36>"
        drProgram_VerKey(37) = "<VER_KEY_37>"
        drProgram_VerKey(38) = "<VER_KEY_38>"
        drProgram_VerKey(39) = "<VER_KEY_39>"
        drProgram_VerKey(40) = "<VER_KEY_40>"

        ' Fills every registry key slot from 0 to 20, in index order.
        drProgram_RegKey(0) = "<REG_KEY_00>"
        drProgram_RegKey(1) = "<REG_KEY_01>"
        drProgram_RegKey(2) = "<REG_KEY_02>"
        drProgram_RegKey(3) = "<REG_KEY_03>"
        drProgram_RegKey(4) = "<REG_KEY_04>"
        drProgram_RegKey(5) = "<REG_KEY_05>"
        drProgram_RegKey(6) = "<REG_KEY_06>"
        drProgram_RegKey(7) = "<REG_KEY_07>"
        drProgram_RegKey(8) = "<REG_KEY_08>"
        drProgram_RegKey(9) = "<REG_KEY_09>"
        drProgram_RegKey(10) = "<REG_KEY_10>"
        drProgram_RegKey(11) = "<REG_KEY_11>"
        drProgram_RegKey(12) = "<REG_KEY_12>"
        drProgram_RegKey(13) = "<REG_KEY_13>"
        drProgram_RegKey(14) = "<REG_KEY_14>"
        drProgram_RegKey(15) = "<REG_KEY_15>"
        drProgram_RegKey(16) = "<REG_KEY_16>"
        drProgram_RegKey(17) = "<REG_KEY_17>"
        drProgram_RegKey(18) = "<REG_KEY_18>"
        drProgram_RegKey(19) = "<REG_KEY_19>"
        drProgram_RegKey(20) = "<REG_KEY_20>"

        '-----------------------------------------------------------------
        'Collor
        '----------------------------------------------------------------
        dtColor_Name(0) = "0 AliceBlue"
        ' Each pair stores at index n a name of the form "n Name" and the matching
        ' System.Drawing.Color, for n from 0 to 133. The option *_No fields hold these indexes, so
        ' a stored 85 selects dtColor(85), MistyRose, and dtColor_Name(85), "85 MistyRose".
        ' Because stored numbers refer to positions, inserting a colour in the middle would shift
        ' every later index; a new colour goes at the end, with dtColor_Max_Entry and the array
        ' bound raised as well.
        dtColor(0) = System.Drawing.Color.AliceBlue
        dtColor_Name(1) = "1 AntiqueWhite"
        dtColor(1) = System.Drawing.Color.AntiqueWhite
        dtColor_Name(2) = "2 Aqua"
        dtColor(2) = System.Drawing.Color.Aqua
        dtColor_Name(3) = "3 Aquamarine"
        dtColor(3) = System.Drawing.Color.Aquamarine
        dtColor_Name(4) = "4 Azure"
        dtColor(4) = System.Drawing.Color.Azure
        dtColor_Name(5) = "5 Beige"
        dtColor(5) = System.Drawing.Color.Beige
        dtColor_Name(6) = "6 Bisque"
        dtColor(6) = System.Drawing.Color.Bisque
        dtColor_Name(7) = "7 Black"
        dtColor(7) = System.Drawing.Color.Black
        dtColor_Name(8) = "8 BlanchedAlmond"
        dtColor(8) = System.Drawing.Color.BlanchedAlmond
        dtColor_Name(9) = "9 Blue"
        dtColor(9) = System.Drawing.Color.Blue
        dtColor_Name(10) = "10 BlueViolet"
        dtColor(10) = System.Drawing.Color.BlueViolet
        dtColor_Name(11) = "11 Brown"
        dtColor(11) = System.Drawing.Color.Brown
        dtColor_Name(12) = "12 BurlyWood"
        dtColor(12) = System.Drawing.Color.BurlyWood
        dtColor_Name(13) = "13 CadetBlue"
        dtColor(13) = System.Drawing.Color.CadetBlue
        dtColor_Name(14) = "14 Chartreuse"
        dtColor(14) = System.Drawing.Color.Chartreuse
        dtColor_Name(15) = "15 Chocolate"
        dtColor(15) = System.Drawing.Color.Chocolate
        dtColor_Name(16) = "16 Coral"
        dtColor(16) = System.Drawing.Color.Coral
        dtColor_Name(17) = "17 CornflowerBlue"
        dtColor(17) = System.Drawing.Color.CornflowerBlue
        dtColor_Name(18) = "18 Cornsilk"
        dtColor(18) = System.Drawing.Color.Cornsilk
        dtColor_Name(19) = "19 Crimson"
        dtColor(19) = System.Drawing.Color.Crimson
        dtColor_Name(20) = "20 Cyan"
        dtColor(20) = System.Drawing.Color.Cyan
        dtColor_Name(21) = "21 DarkBlue"
        dtColor(21) = System.Drawing.Color.DarkBlue
        dtColor_Name(22) = "22 DarkCyan"
        dtColor(22) = System.Drawing.Color.DarkCyan
        dtColor_Name(23) = "23 DarkGoldenrod"
        dtColor(23) = System.Drawing.Color.DarkGoldenrod
        dtColor_Name(24) = "24 DarkGray"
        dtColor(24) = System.Drawing.Color.DarkGray
        dtColor_Name(25) = "25 DarkGreen"
        dtColor(25) = System.Drawing.Color.DarkGreen
        dtColor_Name(26) = "26 DarkKhaki"
        dtColor(26) = System.Drawing.Color.DarkKhaki
        dtColor_Name(27) = "27 DarkMagenta"
        dtColor(27) = System.Drawing.Color.DarkMagenta
        dtColor_Name(28) = "28 DarkOliveGreen"
        dtColor(28) = System.Drawing.Color.DarkOliveGreen
        dtColor_Name(29) = "29 DarkOrange"
        dtColor(29) = System.Drawing.Color.DarkOrange
        dtColor_Name(30) = "30 DarkOrchid"
        dtColor(30) = System.Drawing.Color.DarkOrchid
        dtColor_Name(31) = "31 DarkRed"
        dtColor(31) = System.Drawing.Color.DarkRed
        dtColor_Name(32) = "32 DarkSalmon"
        dtColor(32) = System.Drawing.Color.DarkSalmon
        dtColor_Name(33) = "33 DarkSeaGreen"
        dtColor(33) = System.Drawing.Color.DarkSeaGreen
        dtColor_Name(34) = "34 DarkSlateBlue"
        dtColor(34) = System.Drawing.Color.DarkSlateBlue
        dtColor_Name(35) = "35 DarkSlateGray"
        dtColor(35) = System.Drawing.Color.DarkSlateGray
        dtColor_Name(36) = "36 DarkTurquoise"
        dtColor(36) = System.Drawing.Color.DarkTurquoise
        dtColor_Name(37) = "37 DarkViolet"
        dtColor(37) = System.Drawing.Color.DarkViolet
        dtColor_Name(38) = "38 DeepPink"
        dtColor(38) = System.Drawing.Color.DeepPink
        dtColor_Name(39) = "39 DeepSkyBlue"
        dtColor(39) = System.Drawing.Color.DeepSkyBlue
        dtColor_Name(40) = "40 DimGray"
        ' Index 40, DimGray, is the default form background number held by
        ' dtOption_Color_Form_Color_No.
        dtColor(40) = System.Drawing.Color.DimGray
        dtColor_Name(41) = "41 Gold"
        dtColor(41) = System.Drawing.Color.Gold
        dtColor_Name(42) = "42 Goldenrod"
        dtColor(42) = System.Drawing.Color.Goldenrod
        dtColor_Name(43) = "43 Gray"
        dtColor(43) = System.Drawing.Color.Gray
        dtColor_Name(44) = "44 Green"
        dtColor(44) = System.Drawing.Color.Green
        dtColor_Name(45) = "45 GreenYellow"
        dtColor(45) = System.Drawing.Color.GreenYellow
        dtColor_Name(46) = "46 Honeydew"
        dtColor(46) = System.Drawing.Color.Honeydew
        dtColor_Name(47) = "47 HotPink"
        dtColor(47) = System.Drawing.Color.HotPink
        dtColor_Name(48) = "48 IndianRed"
        dtColor(48) = System.Drawing.Color.IndianRed
        dtColor_Name(49) = "49 Indigo"
        dtColor(49) = System.Drawing.Color.Indigo
        dtColor_Name(50) = "50 Ivory"
        dtColor(50) = System.Drawing.Color.Ivory
        dtColor_Name(51) = "51 Khakie"
        dtColor(51) = System.Drawing.Color.Khaki
        dtColor_Name(52) = "52 Lavender"
        dtColor(52) = System.Drawing.Color.Lavender
        dtColor_Name(53) = "53 LavenderBlush"
        dtColor(53) = System.Drawing.Color.LavenderBlush
        dtColor_Name(54) = "54 LawnGreen"
        dtColor(54) = System.Drawing.Color.LawnGreen
        dtColor_Name(55) = "55 LemonChiffone"
        dtColor(55) = System.Drawing.Color.LemonChiffon
        dtColor_Name(56) = "56 LightBlue"
        dtColor(56) = System.Drawing.Color.LightBlue
        dtColor_Name(57) = "57 LightCoral"
        dtColor(57) = System.Drawing.Color.LightCoral
        dtColor_Name(58) = "58 LightCyan"
        dtColor(58) = System.Drawing.Color.LightCyan
        dtColor_Name(59) = "59 LightGoldenrodYellow"
        dtColor(59) = System.Drawing.Color.LightGoldenrodYellow
        dtColor_Name(60) = "60 LightGray"
        dtColor(60) = System.Drawing.Color.LightGray
        dtColor_Name(61) = "61 LightGreen"
        dtColor(61) = System.Drawing.Color.LightGreen
        dtColor_Name(62) = "62 LightPink"
        dtColor(62) = System.Drawing.Color.LightPink
        dtColor_Name(63) = "63 LightSalmon"
        dtColor(63) = System.Drawing.Color.LightSalmon
        dtColor_Name(64) = "64 LightSeaGreen"
        dtColor(64) = System.Drawing.Color.LightSeaGreen
        dtColor_Name(65) = "65 LightSkyBlue"
        dtColor(65) = System.Drawing.Color.LightSkyBlue
        dtColor_Name(66) = "66 LightSlateGray"
        dtColor(66) = System.Drawing.Color.LightSlateGray
        dtColor_Name(67) = "67 LightSteelBlue"
        dtColor(67) = System.Drawing.Color.LightSteelBlue
        dtColor_Name(68) = "68 LightYellow"
        dtColor(68) = System.Drawing.Color.LightYellow
        dtColor_Name(69) = "69 Lime"
        dtColor(69) = System.Drawing.Color.Lime
        dtColor_Name(70) = "70 LimeGreen"
        dtColor(70) = System.Drawing.Color.LimeGreen
        dtColor_Name(71) = "71 Linen"
        dtColor(71) = System.Drawing.Color.Linen
        dtColor_Name(72) = "72 Magenta"
        dtColor(72) = System.Drawing.Color.Magenta
        dtColor_Name(73) = "73 Maroon"
        dtColor(73) = System.Drawing.Color.Maroon
        dtColor_Name(74) = "74 MediumAquamarine"
        dtColor(74) = System.Drawing.Color.MediumAquamarine
        dtColor_Name(75) = "75 MediumBlue"
        dtColor(75) = System.Drawing.Color.MediumBlue
        dtColor_Name(76) = "76 MediumOrchid"
        dtColor(76) = System.Drawing.Color.MediumOrchid
        dtColor_Name(77) = "77 MediumPurple"
        dtColor(77) = System.Drawing.Color.MediumPurple
        dtColor_Name(78) = "78 MediumSeaGreen"
        dtColor(78) = System.Drawing.Color.MediumSeaGreen
        dtColor_Name(79) = "79 MediumSlateBlue"
        dtColor(79) = System.Drawing.Color.MediumSlateBlue
        dtColor_Name(80) = "80 MediumSpringGreen"
        dtColor(80) = System.Drawing.Color.MediumSpringGreen
        dtColor_Name(81) = "81 MediumTurquoise"
        dtColor(81) = System.Drawing.Color.MediumTurquoise
        dtColor_Name(82) = "82 MediumVioletRed"
        dtColor(82) = System.Drawing.Color.MediumVioletRed
        dtColor_Name(83) = "83 MidnightBlue"
        dtColor(83) = System.Drawing.Color.MidnightBlue
        dtColor_Name(84) = "84 MintCream"
        dtColor(84) = System.Drawing.Color.MintCream
        dtColor_Name(85) = "85 MistyRose"
        dtColor(85) = System.Drawing.Color.MistyRose
        dtColor_Name(86) = "86 Moccasin"
        dtColor(86) = System.Drawing.Color.Moccasin
        dtColor_Name(87) = "87 NavajoWhite"
        dtColor(87) = System.Drawing.Color.NavajoWhite
        dtColor_Name(88) = "88 Navy"
        dtColor(88) = System.Drawing.Color.Navy
        dtColor_Name(89) = "89 OldLace"
        dtColor(89) = System.Drawing.Color.OldLace
        dtColor_Name(90) = "90 Olive"
        dtColor(90) = System.Drawing.Color.Olive
        dtColor_Name(91) = "91 OliveDrab"
        dtColor(91) = System.Drawing.Color.OliveDrab
        dtColor_Name(92) = "92 Orange"
        dtColor(92) = System.Drawing.Color.Orange
        dtColor_Name(93) = "93 OrangeRed"
        dtColor(93) = System.Drawing.Color.OrangeRed
        dtColor_Name(94) = "94 Orchid"
        dtColor(94) = System.Drawing.Color.Orchid
        dtColor_Name(95) = "95 PaleGoldenrod"
        dtColor(95) = System.Drawing.Color.PaleGoldenrod
        dtColor_Name(96) = "96 PaleGreen"
        dtColor(96) = System.Drawing.Color.PaleGreen
        dtColor_Name(97) = "97 PaleTurquoise"
        dtColor(97) = System.Drawing.Color.PaleTurquoise
        dtColor_Name(98) = "98 PaleVioletRed"
        dtColor(98) = System.Drawing.Color.PaleVioletRed
        dtColor_Name(99) = "99 PapayaWhip"
        dtColor(99) = System.Drawing.Color.PapayaWhip
        dtColor_Name(100) = "100 PeachPuff"
        dtColor(100) = System.Drawing.Color.PeachPuff
        dtColor_Name(101) = "101 Peru"
        dtColor(101) = System.Drawing.Color.Peru
        dtColor_Name(102) = "102 Pink"
        dtColor(102) = System.Drawing.Color.Pink
        dtColor_Name(103) = "103 Plum"
        dtColor(103) = System.Drawing.Color.Plum
        dtColor_Name(104) = "104 PowderBlue"
        dtColor(104) = System.Drawing.Color.PowderBlue
        dtColor_Name(105) = "105 Purple"
        dtColor(105) = System.Drawing.Color.Purple
        dtColor_Name(106) = "106 Red"
        dtColor(106) = System.Drawing.Color.Red
        dtColor_Name(107) = "107 RosyBrown"
        dtColor(107) = System.Drawing.Color.RosyBrown
        dtColor_Name(108) = "108 RoyalBlue"
        dtColor(108) = System.Drawing.Color.RoyalBlue
        dtColor_Name(109) = "109 SaddleBrown"
        dtColor(109) = System.Drawing.Color.SaddleBrown
        dtColor_Name(110) = "110 Salmon"
        dtColor(110) = System.Drawing.Color.Salmon
        dtColor_Name(111) = "111 SandyBrown"
        dtColor(111) = System.Drawing.Color.SandyBrown
        dtColor_Name(112) = "112 SeaGreen"
        dtColor(112) = System.Drawing.Color.SeaGreen
        dtColor_Name(113) = "113 SeaShell"
        dtColor(113) = System.Drawing.Color.SeaShell
        dtColor_Name(114) = "114 Sienna"
        dtColor(114) = System.Drawing.Color.Sienna
        dtColor_Name(115) = "115 Silver"
        dtColor(115) = System.Drawing.Color.Silver
        dtColor_Name(116) = "116 SkyBlue"
        dtColor(116) = System.Drawing.Color.SkyBlue
        dtColor_Name(117) = "117 SlateBlue"
        dtColor(117) = System.Drawing.Color.SlateBlue
        dtColor_Name(118) = "118 SlateGray"
        dtColor(118) = System.Drawing.Color.SlateGray
        dtColor_Name(119) = "119 Snow"
        dtColor(119) = System.Drawing.Color.Snow
        dtColor_Name(120) = "120 SpringGreen"
        dtColor(120) = System.Drawing.Color.SpringGreen
        dtColor_Name(121) = "121 SteelBlue"
        dtColor(121) = System.Drawing.Color.SteelBlue
        dtColor_Name(122) = "122 Tan"
        dtColor(122) = System.Drawing.Color.Tan
        dtColor_Name(123) = "123 Teal"
        dtColor(123) = System.Drawing.Color.Teal
        dtColor_Name(124) = "124 Thistle"
        dtColor(124) = System.Drawing.Color.Thistle
        dtColor_Name(125) = "125 Tomato"
        dtColor(125) = System.Drawing.Color.Tomato
        dtColor_Name(126) = "126 Transparent"
        ' Transparent is the one entry whose alpha is 0; every other colour in the table is an
        ' opaque named colour with A = 255.
        dtColor(126) = System.Drawing.Color.Transparent
        dtColor_Name(127) = "127 Turquoise"
        dtColor(127) = System.Drawing.Color.Turquoise
        dtColor_Name(128) = "128 Violet"
        dtColor(128) = System.Drawing.Color.Violet
        dtColor_Name(129) = "129 Wheat"
        dtColor(129) = System.Drawing.Color.Wheat
        dtColor_Name(130) = "130 White"
        ' Index 130, White, is the default text number for the form and the menu buttons.
        dtColor(130) = System.Drawing.Color.White
        dtColor_Name(131) = "131 WhiteSmoke"
        dtColor(131) = System.Drawing.Color.WhiteSmoke
        dtColor_Name(132) = "132 Yellow"
        dtColor(132) = System.Drawing.Color.Yellow
        dtColor_Name(133) = "133 YellowGreen"
        dtColor(133) = System.Drawing.Color.YellowGreen

        '******　Font Size data****************************************************
        dtFont(0).Width = 300                 '幅
        ' Row n has Width 300 + 7n for n from 0 to 58, so row 6 is 342 and row 58 is 706. Each
        ' count column rises strictly from row 0 to row 58, mostly by one per row but sometimes by
        ' two, as at 9.0 point from 51 in row 5 to 53 in row 6, so a wider row never gives fewer
        ' characters.
        dtFont(0).Font_090 = 46               '文字数(9.0pt)
        dtFont(0).Font_095 = 43             '文字数(9.5pt)
        dtFont(0).Font_100 = 41            '文字数(10.0pt)
        dtFont(1).Width = 307                 '幅
        dtFont(1).Font_090 = 47               '文字数(9.0pt)
        dtFont(1).Font_095 = 44             '文字数(9.5pt)
        dtFont(1).Font_100 = 42            '文字数(10.0pt)
        dtFont(2).Width = 314                 '幅
        dtFont(2).Font_090 = 48               '文字数(9.0pt)
        dtFont(2).Font_095 = 46             '文字数(9.5pt)
        dtFont(2).Font_100 = 43            '文字数(10.0pt)
        dtFont(3).Width = 321                 '幅
        dtFont(3).Font_090 = 49               '文字数(9.0pt)
        dtFont(3).Font_095 = 47             '文字数(9.5pt)
        dtFont(3).Font_100 = 44            '文字数(10.0pt)
        dtFont(4).Width = 328                 '幅
        dtFont(4).Font_090 = 50               '文字数(9.0pt)
        dtFont(4).Font_095 = 48             '文字数(9.5pt)
        dtFont(4).Font_100 = 45            '文字数(10.0pt)
        dtFont(5).Width = 335                 '幅
        dtFont(5).Font_090 = 51               '文字数(9.0pt)
        dtFont(5).Font_095 = 49             '文字数(9.5pt)
        dtFont(5).Font_100 = 46            '文字数(10.0pt)

        dtFont(6).Width = 342                 '幅
        dtFont(6).Font_090 = 53               '文字数(9.0pt)
        dtFont(6).Font_095 = 50             '文字数(9.5pt)
        dtFont(6).Font_100 = 47            '文字数(10.0pt)
        dtFont(7).Width = 349                 '幅
        dtFont(7).Font_090 = 54               '文字数(9.0pt)
        dtFont(7).Font_095 = 51             '文字数(9.5pt)
        dtFont(7).Font_100 = 48            '文字数(10.0pt)
        dtFont(8).Width = 356                 '幅
        dtFont(8).Font_090 = 55               '文字数(9.0pt)
        dtFont(8).Font_095 = 52             '文字数(9.5pt)
        dtFont(8).Font_100 = 49            '文字数(10.0pt)
        dtFont(9).Width = 363                 '幅
        dtFont(9).Font_090 = 56               '文字数(9.0pt)
        dtFont(9).Font_095 = 53             '文字数(9.5pt)
        dtFont(9).Font_100 = 50            '文字数(10.0pt)
        dtFont(10).Width = 370                 '幅
        dtFont(10).Font_090 = 57               '文字数(9.0pt)
        dtFont(10).Font_095 = 54             '文字数(9.5pt)
        dtFont(10).Font_100 = 51            '文字数(10.0pt)

        dtFont(11).Width = 377                 '幅
        dtFont(11).Font_090 = 58               '文字数(9.0pt)
        dtFont(11).Font_095 = 55             '文字数(9.5pt)
        dtFont(11).Font_100 = 52            '文字数(10.0pt)
        dtFont(12).Width = 384                 '幅
        dtFont(12).Font_090 = 59               '文字数(9.0pt)
        dtFont(12).Font_095 = 56             '文字数(9.5pt)
        dtFont(12).Font_100 = 53            '文字数(10.0pt)
        dtFont(13).Width = 391                 '幅
        dtFont(13).Font_090 = 61               '文字数(9.0pt)
        dtFont(13).Font_095 = 57             '文字数(9.5pt)
        dtFont(13).Font_100 = 54            '文字数(10.0pt)
        dtFont(14).Width = 398                 '幅
        dtFont(14).Font_090 = 62               '文字数(9.0pt)
        dtFont(14).Font_095 = 58             '文字数(9.5pt)
        dtFont(14).Font_100 = 55            '文字数(10.0pt)
        dtFont(15).Width = 405                 '幅
        dtFont(15).Font_090 = 63               '文字数(9.0pt)
        dtFont(15).Font_095 = 59             '文字数(9.5pt)
        dtFont(15).Font_100 = 56            '文字数(10.0pt)

        dtFont(16).Width = 412                 '幅
        dtFont(16).Font_090 = 64               '文字数(9.0pt)
        dtFont(16).Font_095 = 60             '文字数(9.5pt)
        dtFont(16).Font_100 = 57            '文字数(10.0pt)
        dtFont(17).Width = 419                 '幅
        dtFont(17).Font_090 = 65               '文字数(9.0pt)
        dtFont(17).Font_095 = 62             '文字数(9.5pt)
        dtFont(17).Font_100 = 58            '文字数(10.0pt)
        dtFont(18).Width = 426                 '幅
        dtFont(18).Font_090 = 66               '文字数(9.0pt)
        dtFont(18).Font_095 = 63             '文字数(9.5pt)
        dtFont(18).Font_100 = 59            '文字数(10.0pt)
        dtFont(19).Width = 433                 '幅
        dtFont(19).Font_090 = 67               '文字数(9.0pt)
        dtFont(19).Font_095 = 64             '文字数(9.5pt)
        dtFont(19).Font_100 = 60            '文字数(10.0pt)
        dtFont(20).Width = 440                 '幅
        dtFont(20).Font_090 = 68               '文字数(9.0pt)
        dtFont(20).Font_095 = 65             '文字数(9.5pt)
        dtFont(20).Font_100 = 61            '文字数(10.0pt)

        dtFont(21).Width = 447                 '幅
        dtFont(21).Font_090 = 70               '文字数(9.0pt)
        dtFont(21).Font_095 = 66             '文字数(9.5pt)
        dtFont(21).Font_100 = 62            '文字数(10.0pt)
        dtFont(22).Width = 454                 '幅
        dtFont(22).Font_090 = 71               '文字数(9.0pt)
        dtFont(22).Font_095 = 67             '文字数(9.5pt)
        dtFont(22).Font_100 = 63            '文字数(10.0pt)
        dtFont(23).Width = 461                 '幅
        dtFont(23).Font_090 = 72               '文字数(9.0pt)
        dtFont(23).Font_095 = 68             '文字数(9.5pt)
        dtFont(23).Font_100 = 64            '文字数(10.0pt)
        dtFont(24).Width = 468                 '幅
        dtFont(24).Font_090 = 73               '文字数(9.0pt)
        dtFont(24).Font_095 = 69             '文字数(9.5pt)
        dtFont(24).Font_100 = 66            '文字数(10.0pt)
        dtFont(25).Width = 475                 '幅
        dtFont(25).Font_090 = 74               '文字数(9.0pt)
        dtFont(25).Font_095 = 70             '文字数(9.5pt)
        dtFont(25).Font_100 = 67            '文字数(10.0pt)

        dtFont(26).Width = 482                 '幅
        dtFont(26).Font_090 = 75               '文字数(9.0pt)
        dtFont(26).Font_095 = 71             '文字数(9.5pt)
        dtFont(26).Font_100 = 68            '文字数(10.0pt)
        dtFont(27).Width = 489                 '幅
        dtFont(27).Font_090 = 76               '文字数(9.0pt)
        dtFont(27).Font_095 = 72             '文字数(9.5pt)
        dtFont(27).Font_100 = 69            '文字数(10.0pt)
        dtFont(28).Width = 496                 '幅
        dtFont(28).Font_090 = 77               '文字数(9.0pt)
        dtFont(28).Font_095 = 73             '文字数(9.5pt)
        dtFont(28).Font_100 = 70            '文字数(10.0pt)
        dtFont(29).Width = 503                 '幅
        dtFont(29).Font_090 = 79               '文字数(9.0pt)
        dtFont(29).Font_095 = 74             '文字数(9.5pt)
        dtFont(29).Font_100 = 71           '文字数(10.0pt)

        dtFont(30).Width = 510                 '幅
        dtFont(30).Font_090 = 80               '文字数(9.0pt)
        dtFont(30).Font_095 = 75             '文字数(9.5pt)
        dtFont(30).Font_100 = 72            '文字数(10.0pt)
        dtFont(31).Width = 517                 '幅
        dtFont(31).Font_090 = 81               '文字数(9.0pt)
        dtFont(31).Font_095 = 76             '文字数(9.5pt)
        dtFont(31).Font_100 = 73            '文字数(10.0pt)
        dtFont(32).Width = 524                 '幅
        dtFont(32).Font_090 = 82               '文字数(9.0pt)
        dtFont(32).Font_095 = 78             '文字数(9.5pt)
        dtFont(32).Font_100 = 74            '文字数(10.0pt)
        dtFont(33).Width = 531                 '幅
        dtFont(33).Font_090 = 83               '文字数(9.0pt)
        dtFont(33).Font_095 = 79             '文字数(9.5pt)
        dtFont(33).Font_100 = 75            '文字数(10.0pt)
        dtFont(34).Width = 538                 '幅
        dtFont(34).Font_090 = 84               '文字数(9.0pt)
        dtFont(34).Font_095 = 80             '文字数(9.5pt)
        dtFont(34).Font_100 = 76            '文字数(10.0pt)

        dtFont(35).Width = 545                 '幅
        dtFont(35).Font_090 = 85               '文字数(9.0pt)
        dtFont(35).Font_095 = 81             '文字数(9.5pt)
        dtFont(35).Font_100 = 77            '文字数(10.0pt)
        dtFont(36).Width = 552                 '幅
        dtFont(36).Font_090 = 86               '文字数(9.0pt)
        dtFont(36).Font_095 = 82             '文字数(9.5pt)
        dtFont(36).Font_100 = 78            '文字数(10.0pt)
        dtFont(37).Width = 559                 '幅
        dtFont(37).Font_090 = 88               '文字数(9.0pt)
        dtFont(37).Font_095 = 83             '文字数(9.5pt)
        dtFont(37).Font_100 = 79            '文字数(10.0pt)
        dtFont(38).Width = 566                 '幅
        dtFont(38).Font_090 = 89               '文字数(9.0pt)
        dtFont(38).Font_095 = 84             '文字数(9.5pt)
        dtFont(38).Font_100 = 80            '文字数(10.0pt)
        dtFont(39).Width = 573                 '幅
        dtFont(39).Font_090 = 90               '文字数(9.0pt)
        dtFont(39).Font_095 = 85             '文字数(9.5pt)
        dtFont(39).Font_100 = 81            '文字数(10.0pt)

        dtFont(40).Width = 580                 '幅
        dtFont(40).Font_090 = 91               '文字数(9.0pt)
        dtFont(40).Font_095 = 86             '文字数(9.5pt)
        dtFont(40).Font_100 = 82            '文字数(10.0pt)
        dtFont(41).Width = 587                 '幅
        dtFont(41).Font_090 = 92               '文字数(9.0pt)
        dtFont(41).Font_095 = 87             '文字数(9.5pt)
        dtFont(41).Font_100 = 83            '文字数(10.0pt)
        dtFont(42).Width = 594                 '幅
        dtFont(42).Font_090 = 93               '文字数(9.0pt)
        dtFont(42).Font_095 = 88             '文字数(9.5pt)
        dtFont(42).Font_100 = 84            '文字数(10.0pt)
        dtFont(43).Width = 601                 '幅
        dtFont(43).Font_090 = 94               '文字数(9.0pt)
        dtFont(43).Font_095 = 89             '文字数(9.5pt)
        dtFont(43).Font_100 = 85            '文字数(10.0pt)
        dtFont(44).Width = 608                 '幅
        dtFont(44).Font_090 = 95               '文字数(9.0pt)
        dtFont(44).Font_095 = 90             '文字数(9.5pt)
        dtFont(44).Font_100 = 86            '文字数(10.0pt)

        dtFont(45).Width = 615                 '幅
        dtFont(45).Font_090 = 97               '文字数(9.0pt)
        dtFont(45).Font_095 = 91             '文字数(9.5pt)
        dtFont(45).Font_100 = 87            '文字数(10.0pt)
        dtFont(46).Width = 622                 '幅
        dtFont(46).Font_090 = 98               '文字数(9.0pt)
        dtFont(46).Font_095 = 93             '文字数(9.5pt)
        dtFont(46).Font_100 = 88            '文字数(10.0pt)
        dtFont(47).Width = 629                 '幅
        dtFont(47).Font_090 = 99               '文字数(9.0pt)
        dtFont(47).Font_095 = 94             '文字数(9.5pt)
        dtFont(47).Font_100 = 89            '文字数(10.0pt)
        dtFont(48).Width = 636                 '幅
        dtFont(48).Font_090 = 100               '文字数(9.0pt)
        dtFont(48).Font_095 = 95             '文字数(9.5pt)
        dtFont(48).Font_100 = 90            '文字数(10.0pt)
        dtFont(49).Width = 643                 '幅
        dtFont(49).Font_090 = 101               '文字数(9.0pt)
        dtFont(49).Font_095 = 96             '文字数(9.5pt)
        dtFont(49).Font_100 = 91            '文字数(10.0pt)

        dtFont(50).Width = 650                 '幅
        dtFont(50).Font_090 = 102               '文字数(9.0pt)
        dtFont(50).Font_095 = 97             '文字数(9.5pt)
        dtFont(50).Font_100 = 92            '文字数(10.0pt)
        dtFont(51).Width = 657                 '幅
        dtFont(51).Font_090 = 103               '文字数(9.0pt)
        dtFont(51).Font_095 = 98             '文字数(9.5pt)
        dtFont(51).Font_100 = 93            '文字数(10.0pt)
        dtFont(52).Width = 664                 '幅
        dtFont(52).Font_090 = 104               '文字数(9.0pt)
        dtFont(52).Font_095 = 99             '文字数(9.5pt)
        dtFont(52).Font_100 = 94            '文字数(10.0pt)
        dtFont(53).Width = 671                 '幅
        dtFont(53).Font_090 = 106               '文字数(9.0pt)
        dtFont(53).Font_095 = 100             '文字数(9.5pt)
        dtFont(53).Font_100 = 95            '文字数(10.0pt)
        dtFont(54).Width = 678                 '幅
        dtFont(54).Font_090 = 107               '文字数(9.0pt)
        dtFont(54).Font_095 = 101             '文字数(9.5pt)
        dtFont(54).Font_100 = 96            '文字数(10.0pt)

        dtFont(55).Width = 685                 '幅
        dtFont(55).Font_090 = 108              '文字数(9.0pt)
        dtFont(55).Font_095 = 102              '文字数(9.5pt)
        dtFont(55).Font_100 = 97            '文字数(10.0pt)
        dtFont(56).Width = 692                 '幅
        dtFont(56).Font_090 = 109               '文字数(9.0pt)
        dtFont(56).Font_095 = 103             '文字数(9.5pt)
        dtFont(56).Font_100 = 98            '文字数(10.0pt)
        dtFont(57).Width = 699                 '幅
        dtFont(57).Font_090 = 110               '文字数(9.0pt)
        dtFont(57).Font_095 = 104             '文字数(9.5pt)
        dtFont(57).Font_100 = 99            '文字数(10.0pt)
        dtFont(58).Width = 706                 '幅
        dtFont(58).Font_090 = 111               '文字数(9.0pt)
        dtFont(58).Font_095 = 105             '文字数(9.5pt)
        dtFont(58).Font_100 = 100            '文字数(10.0pt)

        ' The last filled row repeats row 58's counts with a Width far above every other row. If a
        ' lookup takes the first row whose Width is at least the wanted width, any width from 707
        ' up lands here and gets the row 58 counts. Slot 60 is never filled and keeps Width 0.
        dtFont(59).Width = 999999                 '幅
        dtFont(59).Font_090 = 111               '文字数(9.0pt)
        dtFont(59).Font_095 = 105             '文字数(9.5pt)
        dtFont(59).Font_100 = 100            '文字数(10.0pt)
        '開始時刻取得
        dcProgram_Time_Start = DateTime.Now
        wrk_Msg = Format(Now, "HHMMSS")
        ' yyyyMMdd gives eight digits with zero-padded month and day, so these date texts sort in
        ' time order as plain strings.
        dtOption_Proc_Date = Format(Now, "yyyyMMdd")
        'Today
        dcProgram_YyyyMmDd = Year(dwYobi) & "年" & Month(dwYobi) & "月" & Microsoft.VisualBasic.Day(dwYobi) & "日"
        ' DayOfWeek numbers Sunday as 0 through Saturday as 6, and CInt gives that number; each
        ' Case compares it with an enum member, which converts to the same integer. All seven days
        ' have a branch, so a full-width bracketed weekday kanji such as （月） for Monday is always
        ' appended.
        wrk_week = CInt(dwYobi.DayOfWeek)
        Select Case wrk_week
            Case DayOfWeek.Sunday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（日）"
            Case DayOfWeek.Monday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（月）"
            Case DayOfWeek.Tuesday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（火）"
            Case DayOfWeek.Wednesday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（水）"
            Case DayOfWeek.Thursday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（木）"
            Case DayOfWeek.Friday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（金）"
            Case DayOfWeek.Saturday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（土）"
        End Select
        'ユーザー名取得
        dcProgram_User_Name = System.Windows.Forms.SystemInformation.UserName
        'ホスト名（コンピュータ名）取得 
        dcProgram_Host_Name = System.Net.Dns.GetHostName()

    End Sub

End Module
