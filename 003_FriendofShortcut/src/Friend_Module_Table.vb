''' <summary>
''' Holds the program's shared state as public module fields: fixed settings, file and folder names,
''' colour and option defaults, message and form state, fixed-size record tables, and one routine
''' that fills lookup tables and records the date, user and host. A Module's members are shared, so
''' every form and routine reads and writes these same fields, and a value one routine leaves behind
''' is the next routine's input. The Dummy_ and Icon_ structures define the records held in the
''' arrays. Array bounds are computed from the _Max_Entry and _Last_Entry fields as the module
''' initializes, in declaration order, so changing those limits later does not resize anything.
''' Folder_Friend_Module_Table_Sub_First_Initilaize must run before the key, colour and font tables
''' or the date and host strings are read, because they stay empty until it runs.
''' </summary>
Module Friend_Module_Table


    '**********************************************************************************
    '       プログラム情報
    '**********************************************************************************
    Public dcProgram_Name As String = "Friend_of_Shortcut"
    ''' <summary>
    ''' Version and revision are two-character strings rather than numbers, so a leading zero such
    ''' as "02" is kept as written. The registry-side pair dcProgram_Reg_Version and
    ''' dcProgram_Reg_Revision uses the same two-character shape, starting at "00".
    ''' </summary>
    Public dcProgram_Version As String = "02"
    Public dcProgram_Revision As String = "00"
    ''' <summary>
    ''' Key version and key number are Integers, unlike the string version fields above, so they
    ''' compare numerically. Their registry-side counterparts dcProgram_Reg_Key_Version and
    ''' dcProgram_Reg_Key_Number start at 0, while these start at 1.
    ''' </summary>
    Public dcProgram_key_Version As Integer = 1
    Public dcProgram_key_Number As Integer = 1
    Public dcProgram_Copyright As String = "< Copyright(C) 2021 Sample Soft > "
    Public dcProgram_Mail As String = "< mail : support@mail.example >"
    ''' <summary>
    ''' Like the dtMsgBox_Title_ strings further down, this title ends in a space, so text appended
    ''' straight after it stays separated by one blank.
    ''' </summary>
    Public dcProgram_Msg_Title As String = "Friend of Shortcut "
    ''' <summary>
    ''' One dropped item: Status and Mode are single-character codes and Path is the dropped path.
    ''' It is a value type, so assigning an element of dtDrop_Path to a variable copies all three
    ''' fields, and changing the copy leaves the array untouched.
    ''' </summary>
    Public Structure DDragDrop
        Public Status As Char
        Public Mode As Char
        Public Path As String
    End Structure
    ''' <summary>
    ''' These subkey strings have no initializer and are Nothing until assigned. VB string
    ''' concatenation treats Nothing as an empty operand, but calling a String method such as Length
    ''' or Trim on one before it is set throws a NullReferenceException.
    ''' </summary>
    Public drProgram_Version_OpenSubKey As String                       'Cas Folder open用退避
    Public drProgram_Option_OpenSubKey As String                        'オプションKey Folder open用退避
    Public drProgram_Folder_OpenSubKey As String                        'フォルダーKey Folder open用退避
    Public drProgram_Cooperation_OpenSubKey As String
    ''' <summary>
    ''' The declared upper bound of 40 gives 41 slots, indices 0 to 40. The first-initialize routine
    ''' fills every one of them; before that call every slot is Nothing.
    ''' </summary>
    Public drProgram_VerKey(40) As String                           'ソフトウェアバージョンKEY適合数
    ''' <summary>
    ''' Upper bound 20 gives 21 slots, indices 0 to 20, and all of them are filled by the
    ''' first-initialize routine. Loops over this table must stop at 20, not 21.
    ''' </summary>
    Public drProgram_RegKey(20) As String                            'レジストリキー適合数
    '**********************************************************************************
    '       バージョン・リビジョン評価範囲
    '**********************************************************************************
    Public dtProgram_General_use_Ver As Integer = 23
    ''' <summary>
    ''' The General, Upgrade and Extended groups each hold a Ver, Reg and Lic Integer. They are
    ''' plain Public fields rather than constants, so any routine can overwrite them at run time,
    ''' and nothing in this module checks them.
    ''' </summary>
    Public dtProgram_General_use_Reg As Integer = 4
    Public dtProgram_General_use_Lic As Integer = 12
    Public dtProgram_Upgrade_use_Ver As Integer = 26
    Public dtProgram_Upgrade_use_Reg As Integer = 23
    Public dtProgram_Upgrade_use_Lic As Integer = 12
    Public dtProgram_Extended_use_Ver As Integer = 7
    Public dtProgram_Extended_use_Reg As Integer = 31
    Public dtProgram_Extended_use_Lic As Integer = 6
    '*** レジストリーKey
    Public dcProgram_Reg_Key As String = "Software\Friend_of_Shortcut"
    '*** レジストリー内容
    Public dcProgram_Reg_Version As String = "00"                               'プログラムバージョンNO (00 - 99)
    ''' <summary>
    ''' The registry revision uses the same two-character text form as dcProgram_Reg_Version; both
    ''' stay "00" until a registry read replaces them.
    ''' </summary>
    Public dcProgram_Reg_Revision As String = "00"                              'プログラムリビジョンNO (00 - 99)
    Public dcProgram_Reg_Key_Version As Integer = 0                 '登録Key Versonｆ
    Public dcProgram_Reg_Key_Number As Integer = 0                  '登録Key Number
    ''' <summary>
    ''' The setup date starts as the literal pattern text "yyyyMMdd", eight letters rather than
    ''' digits, so parsing or numeric comparison of this field before a real date is stored will not
    ''' produce a valid date.
    ''' </summary>
    Public dcProgram_Reg_Setup_Date As String = "yyyyMMdd"                      'プログラムインストール日'
    ''' <summary>
    ''' Both mode strings start as empty strings rather than Nothing, so equality tests and Length
    ''' work on them before anything is assigned.
    ''' </summary>
    Public dcProgram_Reg_Mode As String = ""                                    'プログラムモード'
    Public dcProgram_Folder_Mode As String = ""                                 'フォルダーモード'
    ' 以下は Friend_of_Filer と共用のモジュール（Registry_Process, ETC_Process）が使う
    Public dcProgram_Cooperation_Mode As String = ""
    ''' <summary>
    ''' The cooperation mode is a single character starting at "N", and the entry counter is a Short
    ''' starting at 0, with a ceiling of 32767.
    ''' </summary>
    Public drCooperation_Mode As Char = "N"
    Public drCooperation_Entry As Short = 0
    ''' <summary>
    ''' All twenty cooperation data fields start as the seven-letter text "Nothing", not the VB
    ''' Nothing reference. An Is Nothing test on them is False and their Length is 7, so "unset" has
    ''' to be recognized by comparing against that text.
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
    ''' With no initializer these two Shorts start at 0 and can hold at most 32767.
    ''' </summary>
    Public dtETC_Text_Count As Short
    Public dtETC_Text_Width As Short
    ''' <summary>
    ''' The key status starts as an empty string, so it can be compared or measured before any
    ''' status is written.
    ''' </summary>
    Public dcProgram_key_Status As String = ""                                   'キー状態
    '*** レジストリー 保留KEY
    Public dcProgram_Reg_Master As Char = "0"
    Public dcProgram_Reg_Master_Key As String = "0000000000"
    Public dcProgram_Reg_Key_Count As Integer = 0
    ''' <summary>
    ''' This maximum of 15 is a plain Integer field; it sizes no array in this module, so changing
    ''' it alters only the code that reads it.
    ''' </summary>
    Public dcProgram_Protect_Index_Max_Entry As Integer = 15                    'レジストリー登録最大索引数

    '*** モード
    Public dcProgram_Test_Mode As Integer = 0                       ' 0=通常モード、 1=テストモード
    ''' <summary>
    ''' Test and debug flags are Integers that start at 0. The matching _File names begin with a
    ''' backslash, so they form a full path only when appended to a folder string that has no
    ''' trailing backslash; a folder that already ends in one would produce a doubled separator.
    ''' </summary>
    Public dcProgram_Debag_Mode As Integer = 0                      ' 0=通常モード、 1=デバッグモード
    Public dcProgram_Debag_Mode_File As String = "\Friend_of_Shortcut_Debag_Mode.txt"
    ''' <summary>
    ''' Follows the same pattern as the debug pair: an Integer flag starting at 0 and a file name
    ''' that begins with a backslash for appending to a folder path.
    ''' </summary>
    Public dcProgram_Memory_Mode As Integer = 0                      ' 0=通常モード、 1=短縮版モード
    Public dcProgram_Memory_Mode_File As String = "\Friend_of_Shortcut_Memory_Mode.txt"

    '*** プロセス
    Public dcProgram_Proc_Process_Data As String = ""               ' プロセス実行データ
    ''' <summary>
    ''' The start time first gets DateTime.Now when the module's shared fields initialize.
    ''' Folder_Friend_Module_Table_Sub_First_Initilaize overwrites it with a fresh Now, so after
    ''' that call it marks the moment of initialization rather than the first access to the module.
    ''' </summary>
    Public dcProgram_Time_Start As DateTime = DateTime.Now

    '*** プロセス時間
    Public dcProgram_Proc_Date As String                            ' 処理日YyyyMMdd
    ''' <summary>
    ''' The initializer stores here the year, 年, month, 月, day and 日, followed by a weekday in
    ''' full-width parentheses. There is no zero padding, so the length of the text varies with the
    ''' date, and it is not the eight-digit form kept in dtOption_Proc_Date.
    ''' </summary>
    Public dcProgram_YyyyMmDd As String                             ' 処理日YyyyMMdd

    ''' <summary>
    ''' An Integer timer counter starting at 0; dcProgram_Time_Now and dcProgram_Time_Msg beside it
    ''' start as DateTime.MinValue and Nothing.
    ''' </summary>
    Public dcProgram_Time_ssss As Integer = 0              'オープン・クローズタイマー
    Public dcProgram_Time_Now As DateTime
    Public dcProgram_Time_Msg As String

    ''' <summary>
    ''' The user and host names stay Nothing until the initializer reads them from
    ''' SystemInformation.UserName and Dns.GetHostName.
    ''' </summary>
    Public dcProgram_User_Name As String                            'ユーザー名
    Public dcProgram_Host_Name As String                            'ホスト名
    ''' <summary>
    ''' These process-tracking strings have no initializer and stay Nothing until a routine records
    ''' its form, procedure or sub-procedure name in them.
    ''' </summary>
    Public dcProgram_Mode As String                                 'プログラムModo 処理中・終了 + .+ MsgBox 'No'
    Public dcProgram_Proc_Form As String                            'プロセスフォーム
    Public dcProgram_Proc_Private As String                         'プロセス関数
    Public dcProgram_Proc_PrivateSub As String                      'プロセスサブ関数
    ''' <summary>
    ''' A System.Drawing.Point is a value type, so this field starts at (0,0) and assigning it
    ''' elsewhere copies the coordinates.
    ''' </summary>
    Public dtProgram_Point As Point

    '**********************************************************************************
    '       プログラ　Help
    '**********************************************************************************
    Public dcProgram_Help_App As String = "\Friend_of_Shortcut_Help.exe"
    ''' <summary>
    ''' Every help program name begins with a backslash so it can be appended directly to a folder
    ''' path. The last one names the companion Friend_of_Filer help program rather than one of this
    ''' program's own.
    ''' </summary>
    Public dcProgram_Help_Option As String = "\Friend_of_Shortcut_Option_Help.exe"
    Public dcProgram_Help_Key As String = "\Friend_of_Shortcut_Key_Help.exe"
    Public dcProgram_Help_Exp As String = "\Friend_of_Shortcut_Extended_User_Help.exe"
    Public dcProgram_Help_Filer As String = "\Friend_of_Filer_Help.exe"

    '**********************************************************************************
    '       プログラ　ファーイル
    '**********************************************************************************
    Public dcProgram_Home_Dir As String                                         'プログラムホームフォルダー
    ''' <summary>
    ''' Each folder fragment begins with a backslash and is joined to the home folder by plain
    ''' concatenation; for example, a home folder ending in \App becomes \App\Proc. The _File_Dir
    ''' fields below are where the joined full paths are kept.
    ''' </summary>
    Public dcProgram_Proc_Dir As String = "\Proc"                   'プロセス ショートカットファイル 格納フォルダー
    Public dcProgram_History_Dir As String = "\History"             'プロセス ヒストリーファイル 格納フォルダー
    ''' <summary>
    ''' Unlike its neighbours, the history master file name has no leading backslash, so joining it
    ''' to a folder path needs a separator added by the caller, for example
    ''' dcProgram_History_File_Dir &amp; "\" &amp; this name.
    ''' </summary>
    Public dcProgram_History_Master_File As String = "History_Master.Param"     'プロセス ヒストリーファイル ファイル名
    Public dcProgram_Watcher_Dir As String = "\Watcher"                         'プロセス ヒストリーファイル 格納フォルダー
    Public dcProgram_Image_Dir As String = "\Image"                             'プロセス ファイルアイコンファイル 格納フォルダー
    Public dcProgram_Temp_Dir As String = "\Temp"                               'プロセス テンポラリーファイル 格納フォルダー

    ''' <summary>
    ''' None of these expanded folder paths has an initializer; all of them are Nothing until the
    ''' program assigns home-folder-based paths to them.
    ''' </summary>
    Public dcProgram_Proc_File_Dir As String                        'プロセス ショートカットファイル 展開フォルダー
    Public dcProgram_History_File_Dir As String                     'プロセス ヒストリーファイル 展開フォルダー
    Public dcProgram_History_Master_Path As String                  'プロセス ヒストリーマスターファイル 展開フォルダー 
    Public dcProgram_Watcher_File_Dir As String                     'プロセス ファイル更新 展開フォルダー
    Public dcProgram_Image_File_Dir As String                       'プロセス ファイルアイコンファイル 展開フォルダー
    Public dcProgram_Temp_File_Dir As String                        'プロセス テンポラリーファイル 展開フォルダー

    ''' <summary>
    ''' The master, Windows master, icon, add-index, data and debug file names all begin with a
    ''' backslash, like the folder fragments, so they are appended directly to a folder path.
    ''' </summary>
    Public dcProgram_Mast_File_Name As String = "\Friend_of_Shortcut_Master.txt"                        'マスターファイル名
    Public dcProgram_Wind_File_Name As String = "\Friend_of_Windows_Master.txt"                         'Windowsマスターファイル名
    ''' <summary>
    ''' Mode strings here are compared as exact text. Under VB's default Option Compare Binary,
    ''' "Mast" and "MAST" are different, so the spelling and case of the values written to this
    ''' field must match the code that tests it.
    ''' </summary>
    Public dcProgram_Index_Proc_Mode As String = "Mast"                                                 ' Modo Save File ='Save' Maste File ='Mast'
    Public dcProgram_Icon_File_Name As String = "\Friend_of_Shortcut_Lnk.txt"
    Public dcProgram_Add_File_Name As String = "\Friend_of_Shortcut_Add_Index.txt"
    Public dcProgram_Data_File_Name As String = "\Friend_of_Shortcut_Proc_Index.txt"
    ''' <summary>
    ''' The add-file mode starts as the text "Nothing", the same sentinel used by the cooperation
    ''' and option-folder strings, not an empty or Nothing reference.
    ''' </summary>
    Public dcProgram_Add_File_Mode As String = "Nothing"
    Public dcProgram_Debag_File_Name As String = "\Friend_Debag_List.txt"
    ''' <summary>
    ''' The process file name has no initializer and is Nothing until a routine extracts a name into
    ''' it.
    ''' </summary>
    Public dcProgram_Proc_File_Name As String                       ' プロセス切出しファイル名

    '**********************************************************************************
    '       拡張機能モード
    '**********************************************************************************
    Public dcProgram_Extended_Mode_History As String = "\Extended_Mode_History_Entry_300.txt"     ' 拡張機能モード
    ''' <summary>
    ''' Each extended-mode flag is a Short starting at 0, paired with a file name that begins with a
    ''' backslash. The capacities in the comments, 300/150 and 600/400, match
    ''' dtHistory_Proc_Max_Entry 150, dtHistory_Max_Entry 400, dtIndex_Mast_Max_Entry 600 and the
    ''' 302-slot dtIndex_History, but the arrays sized from those limits are fixed once the module
    ''' loads.
    ''' </summary>
    Public stExtended_Mode_History_Entry_300 As Short = 0                   ' ON=300 OFF=150
    Public dcProgram_Extended_Mode_Index_600 As String = "\Extended_Mode_Index_Entry_600.txt"     ' 拡張機能モード
    Public stExtended_Mode_Index_Entry_600 As Short = 0                     ' ON=600 OFF=400
    Public dcProgram_Extended_Mode_Index_Select As String = "\Extended_Mode_Index_Select.txt"     ' 拡張機能モード
    Public stExtended_Mode_Index_Select As Short = 0                        ' ON=Org OFF=New
    Public dcProgram_Extended_Mode_Page_Up_Down As String = "\Extended_Mode_Page_Up_Down.txt"     ' 拡張機能モード
    ''' <summary>
    ''' The OFF value of 10 in this comment is the same number that dtOption_Select_39, the
    ''' page-move count, starts with.
    ''' </summary>
    Public stExtended_Mode_Page_Up_Down As Short = 0                        ' ON= OFF=10

    '**********************************************************************************
    '       マスタ データ
    '**********************************************************************************
    Structure Dummy_dtWindows_File
        ''' <summary>
        ''' One Windows master record: a Short entry number, three single-character codes (Check,
        ''' Status, ID) and seven strings. Being a structure, a new element has Entry 0, Char fields
        ''' Chr(0) and String fields Nothing until something fills it.
        ''' </summary>
        Dim Entry As Short
        Dim Check As Char
        Dim Status As Char
        Dim ID As Char
        Dim Type As String
        Dim Name As String
        Dim Path As String
        Dim File As String
        Dim RDir As String
        Dim Dir As String
        Dim UData As String
    End Structure
    ''' <summary>
    ''' dtWindows_File is dimensioned from this value plus 2, giving an upper bound of 33 and 34
    ''' slots, 0 to 33. Assigning a different maximum later does not resize the array, so loops
    ''' bounded by a larger value would pass index 33.
    ''' </summary>
    Public dtWindows_File_Max_Entry As Short = 31
    Public dtWindows_File(dtWindows_File_Max_Entry + 2) As Dummy_dtWindows_File
    Public dtWindows_File_Path As String
    ''' <summary>
    ''' The loop counter, list count and list entry are Shorts starting at 0; the check code is a
    ''' Char starting at Chr(0), and the path is Nothing.
    ''' </summary>
    Public dtWindows_File_Loop As Short
    Public dtWindows_File_Check As Char
    Public dtWindows_List_Count As Short
    Public dtWindows_List_Entry As Short

    '**********************************************************************************
    '       マスタ
    '**********************************************************************************

    '*** インデックス 管理
    Public dcCommand_Entry As Short = 0

    '*** オプション　設定コマンド
    Public dcCommand_Cmmand As String                                           'Command名
    ''' <summary>
    ''' The base command name and the five numbered commands are Strings with no initializer, all
    ''' Nothing until an option command is assigned.
    ''' </summary>
    Public dcCommand_Cmmand_001 As String
    Public dcCommand_Cmmand_002 As String
    Public dcCommand_Cmmand_003 As String
    Public dcCommand_Cmmand_004 As String
    Public dcCommand_Cmmand_005 As String

    '*** オプション設定
    Public dtMode_Option_Select_10 As Integer = 0
    ''' <summary>
    ''' These mode flags are Integers starting at 0. The numbers 17, 24, 25 and 34 in their names
    ''' match dtOption_Select_17, _24, _25 and _34 in the option bank below.
    ''' </summary>
    Public dtMode_Option_Select_11 As Integer = 0
    Public dtMode_Option_Select_17_Check As Integer = 0
    Public dtMode_Option_Select_24_Check As Integer = 0
    Public dtMode_Option_Select_25_Check As Integer = 0
    Public dtMode_Option_Select_34_Check As Integer = 0
    Public dtMode_Option_Windows_CheckBox As Integer = 0
    ''' <summary>
    ''' The mouse point is a Point value starting at (0,0); being a structure, it is copied on
    ''' assignment.
    ''' </summary>
    Public dtMousePoint As Point

    '**********************************************************************************
    '       オプション設定
    '**********************************************************************************

    '*** オプションフォールモード
    Public dtOption_Form_Status As String                           ' "STAY or FREE"
    ''' <summary>
    ''' The form status is Nothing until set. Its comment lists STAY and FREE, the same words that
    ''' dtMain_Form_Return names as its return values.
    ''' </summary>
    Public dtOption_Form_Value As Integer                           ' Base Back or fore
    Public dtOption_Form_Top As Integer = 0                         ' Top情報
    Public dtOption_Form_Left As Integer = 0                        ' Left情報
    Public dtOption_Disply As Integer = 0
    Public dtOption_Image_Size As Integer = 0
    ''' <summary>
    ''' The window size and position fields are Integers with no initializer, so all of them start
    ''' at 0. dcWindows_Form and dcWindows_Request are Strings that start as Nothing.
    ''' </summary>
    Public dcWindows_Size_Mode As Integer                           ' フォーム最大化　サイズモード
    Public dcWindows_Maximized_Height As Integer
    Public dcWindows_Maximized_Width As Integer
    Public dcWindows_Max_Height As Integer
    Public dcWindows_Max_Width As Integer
    Public dcWindows_Top As Integer
    Public dcWindows_Top_020 As Integer
    Public dcWindows_Close_Top As Integer
    Public dcWindows_Left As Integer
    Public dcWindows_Right As Integer
    Public dcWindows_Height As Integer
    Public dcWindows_Width As Integer
    Public dcWindows_Form As String
    Public dcWindows_Request As String

    '*** オプション フォーム情報
    Public Friend_Option_Form_Height As Integer = 590               ' 600 600 450
    ''' <summary>
    ''' The option form is 440 wide and 590 high. The open position of Top 30 and Left 26 places a
    ''' panel inside it.
    ''' </summary>
    Public Friend_Option_Form_Width As Integer = 440
    Public Folder_Option_Pannel_Open_Top As Integer = 30            ' Option Form Top
    Public Folder_Option_Pannel_Open_Left As Integer = 26           ' Option Form left
    ''' <summary>
    ''' The open mode string has no initializer and is Nothing until a panel is opened or closed.
    ''' </summary>
    Public Folder_Option_Pannel_Open_Mode As String
    Public Friend_Option_Index_1_Panel_Close_Top As Integer = 30
    ''' <summary>
    ''' Each closed position puts a panel outside the 440 by 590 option form: Left 600 lies past the
    ''' right edge, Left -600 lies off the left edge, and Top 600 lies below the 590 height. Moving
    ''' a panel to these coordinates therefore hides it without removing it from the form.
    ''' </summary>
    Public Friend_Option_Index_1_Panel_Close_Left As Integer = 600
    Public Friend_Option_Index_2_Panel_Close_Top As Integer = 600
    Public Friend_Option_Index_2_Panel_Close_Left As Integer = 600
    Public Friend_Option_Menu_Panel_Close_Top As Integer = 30
    Public Friend_Option_Menu_Panel_Close_Left As Integer = -600
    Public Friend_Option_Unused_Panel_Close_Top As Integer = 600
    ''' <summary>
    ''' The unused panel closes at the same Left of 26 it uses when open; only its Top moves, to
    ''' 600, just below the 590 form height.
    ''' </summary>
    Public Friend_Option_Unused_Panel_Close_Left As Integer = 26

    '*** オプションフォルダーパス
    Public dtOption_Folder_01 As String = "Nothing"
    ''' <summary>
    ''' All three option folders and the option home folder start as the text "Nothing", not a
    ''' Nothing reference, so testing whether a folder has been set means comparing against that
    ''' seven-letter string.
    ''' </summary>
    Public dtOption_Folder_02 As String = "Nothing"
    Public dtOption_Folder_03 As String = "Nothing"
    Public dtOption_Home_Dir As String = "Nothing"

    '*** オプション設定データ
    Public dtOption_Select_00 As Integer = 0                                    'ダミー
    ''' <summary>
    ''' The option bank dtOption_Select_00 through _119 is a flat run of Integer settings. All start
    ''' at 0 except _08 (300), _39 (10), _44 (1024) and _45 (2048). Each setting is identified only
    ''' by the number in its name.
    ''' </summary>
    Public dtOption_Select_01 As Integer = 0                                    'ダミー
    Public dtOption_Select_02 As Integer = 0                                    'ダミー
    Public dtOption_Select_03 As Integer = 0                                    'ダミー
    Public dtOption_Select_04 As Integer = 0                                    'ダミー
    Public dtOption_Select_05 As Integer = 0                                    'ダミー
    Public dtOption_Select_06 As Integer = 0                                    'ダミー
    Public dtOption_Select_07 As Integer = 0                                    'ダミー
    ''' <summary>
    ''' The revision setting defaults to 300; it is an Integer, not a two-character string like
    ''' dcProgram_Version.
    ''' </summary>
    Public dtOption_Select_08 As Integer = 300                                  'リビジョンバージョン
    Public dtOption_Select_09 As Integer = 0                                    'ダミー
    Public dtOption_Select_10 As Integer = 0                                    'ダミー
    Public dtOption_Select_11 As Integer = 0                                    'ダミー
    Public dtOption_Select_12 As Integer = 0                                    'フォームディスプレイ
    Public dtOption_Select_13 As Integer = 0                                    'ダミー
    Public dtOption_Select_14 As Integer = 0                                    'ダミー
    Public dtOption_Select_15 As Integer = 0                                    'ダミー
    Public dtOption_Select_16 As Integer = 0                                    'ダミー
    Public dtOption_Select_17 As Integer = 0                                    'ドラックドロップ
    Public dtOption_Select_18 As Integer = 0                                    'ダミー
    Public dtOption_Select_19 As Integer = 0                                    'ダミー
    Public dtOption_Select_20 As Integer = 0                                    'ダミー
    Public dtOption_Select_21 As Integer = 0                                    'ダミー
    Public dtOption_Select_22 As Integer = 0                                    'ダミー
    Public dtOption_Select_23 As Integer = 0                                    'ダミー
    Public dtOption_Select_24 As Integer = 0                                    '作業フォルダー
    Public dtOption_Select_25 As Integer = 0                                    'クリップボード
    Public dtOption_Select_26 As Integer = 0                                    'ダミー
    Public dtOption_Select_27 As Integer = 0                                    'ダミー
    Public dtOption_Select_28 As Integer = 0                                    'ダミー
    Public dtOption_Select_29 As Integer = 0                                    'ダミー
    Public dtOption_Select_30 As Integer = 0                                    'ダミー
    Public dtOption_Select_31 As Integer = 0                                    'ダミー
    Public dtOption_Select_32 As Integer = 0                                    'ダミー
    Public dtOption_Select_33 As Integer = 0                                    'ダミー
    Public dtOption_Select_34 As Integer = 0                                    'ショートカットキー
    Public dtOption_Select_35 As Integer = 0                                    'ダミー
    Public dtOption_Select_36 As Integer = 0                                    'ダミー
    Public dtOption_Select_37 As Integer = 0                                    'ダミー
    Public dtOption_Select_38 As Integer = 0                                    'ダミー
    ''' <summary>
    ''' The page-move count defaults to 10, matching the OFF value noted beside
    ''' stExtended_Mode_Page_Up_Down.
    ''' </summary>
    Public dtOption_Select_39 As Integer = 10                                   'ページ移動ページ数
    Public dtOption_Select_40 As Integer = 0                                    '無使用移動
    Public dtOption_Select_41 As Integer = 0                                    'Folder Open
    Public dtOption_Select_42 As Integer = 0                                    '無使用表示移動
    Public dtOption_Select_43 As Integer = 0                                    'イメージファイル表示サイズ 0 ＝ 50 / 1=100 /256 =200
    ''' <summary>
    ''' The history and index counts default to 1024 and 2048. Neither resizes anything:
    ''' dtHistory_Data was fixed at 402 slots and dtIndex, dtIndex_Mast and dtIndex_Save at 602
    ''' slots when the module loaded.
    ''' </summary>
    Public dtOption_Select_44 As Integer = 1024                                 'ヒストリー登録数 150 400 1000 2000 4000
    Public dtOption_Select_45 As Integer = 2048                                 'インデックス登録数 400 1024 2048 4096
    ''' <summary>
    ''' Settings _46 to _60 are fifteen Windows-folder options, in the same order as the fifteen
    ''' dtOption_Windows_ Char flags further down: Desktop, Documents, Music, Pictures, Videos,
    ''' Favorites, Application, Start, StartUp, Sendto, Program_Files, File_System, Tools,
    ''' User_Profile and Templates.
    ''' </summary>
    Public dtOption_Select_46 As Integer = 0                                    'Windows Desktop
    Public dtOption_Select_47 As Integer = 0                                    'Windows Documemts
    Public dtOption_Select_48 As Integer = 0                                    'Windows Music
    Public dtOption_Select_49 As Integer = 0                                    'Windows Pictures
    Public dtOption_Select_50 As Integer = 0                                    'Windows Videos
    Public dtOption_Select_51 As Integer = 0                                    'Windows Favorites
    Public dtOption_Select_52 As Integer = 0                                    'Windows Application Data
    Public dtOption_Select_53 As Integer = 0                                    'Windows Start Menu
    Public dtOption_Select_54 As Integer = 0                                    'Windows StartUp Menu
    Public dtOption_Select_55 As Integer = 0                                    'Windows Sendto
    Public dtOption_Select_56 As Integer = 0                                    'Windows Program_Files
    Public dtOption_Select_57 As Integer = 0                                    'Windows File_System
    Public dtOption_Select_58 As Integer = 0                                    'Windows Common_Administrative_Tools
    Public dtOption_Select_59 As Integer = 0                                    'Windows User_Profile
    Public dtOption_Select_60 As Integer = 0                                    'Windows Templates
    ''' <summary>
    ''' Settings _61 to _66 have the same labels as the six dtOption_Non_Use_ fields further down.
    ''' Their defaults differ: _62 starts at 0, while dtOption_Non_Use_Width starts at 100.
    ''' </summary>
    Public dtOption_Select_61 As Integer = 0                                    '無使用インデックスタイプ
    Public dtOption_Select_62 As Integer = 0                                    '無使用幅
    Public dtOption_Select_63 As Integer = 0                                    '無使用カラーNO
    Public dtOption_Select_64 As Integer = 0                                    '無使用 テキスト No ='1.File or 2.Dir
    Public dtOption_Select_65 As Integer = 0                                    '無使用 アイコン付加 'No=0 / Yes=1
    Public dtOption_Select_66 As Integer = 0                                    '無使用アイコンNO='1=File 2=Dir 3=DDir 4Image
    '*** カラーフォールム　表示色
    Public dtOption_Select_67 As Integer = 0                                    'カラーフォールム　表示色 0=色 / 1=背景
    '*** カラーオプション
    Public dtOption_Select_68 As Integer = 0                                    'メニューボタン　背景色
    ''' <summary>
    ''' From _68 to _95 the colour settings mostly come in pairs, background first and text second,
    ''' for menu buttons, shortcut buttons, the form and each index state. _67 selects between
    ''' colour and background, and _74 stands alone as the group text colour.
    ''' </summary>
    Public dtOption_Select_69 As Integer = 0                                    'メニューボタン　文字色
    Public dtOption_Select_70 As Integer = 0                                    'ショートカット　登録ボタン　背景色
    Public dtOption_Select_71 As Integer = 0                                    'ショートカット　登録ボタン　文字色
    Public dtOption_Select_72 As Integer = 0                                    'フォーム　背景色
    Public dtOption_Select_73 As Integer = 0                                    'フォーム　文字色
    Public dtOption_Select_74 As Integer = 0                                    'インデックス　グループ　文字色
    Public dtOption_Select_75 As Integer = 0                                    'インデックス　フォルダー　背景色
    Public dtOption_Select_76 As Integer = 0                                    'インデックス　フォルダー　文字色
    Public dtOption_Select_77 As Integer = 0                                    'インデックス　ファイル　背景色
    Public dtOption_Select_78 As Integer = 0                                    'インデックス　ファイル　文字色
    Public dtOption_Select_79 As Integer = 0                                    'インデックス　削除　背景色
    Public dtOption_Select_80 As Integer = 0                                    'インデックス　削除　文字色
    Public dtOption_Select_81 As Integer = 0                                    '無使用インデックス　選択　背景色
    Public dtOption_Select_82 As Integer = 0                                    '無使用インデックス　選択　文字色
    Public dtOption_Select_83 As Integer = 0                                    'インデックス　選択　背景色
    Public dtOption_Select_84 As Integer = 0                                    'インデックス　選択　文字色
    Public dtOption_Select_85 As Integer = 0                                    'インデックス　選択　保留中　色
    Public dtOption_Select_86 As Integer = 0                                    'インデックス　フォルダー選択　背景色
    Public dtOption_Select_87 As Integer = 0                                    'インデックス　フォルダー選択　文字色
    Public dtOption_Select_88 As Integer = 0                                    'インデックス　ファイル選択　背景色
    Public dtOption_Select_89 As Integer = 0                                    'インデックス　ファイル選択　文字色
    Public dtOption_Select_90 As Integer = 0                                    'インデックス　選択中　背景色
    Public dtOption_Select_91 As Integer = 0                                    'インデックス　選択中　文字色
    Public dtOption_Select_92 As Integer = 0                                    'インデックス　選択　保留中　背景色
    Public dtOption_Select_93 As Integer = 0                                    'インデックス　選択　保留中　文字色
    Public dtOption_Select_94 As Integer = 0                                    '実行ツール フォル区切り線　背景色
    Public dtOption_Select_95 As Integer = 0                                    '実行ツール フォル 文字色
    ''' <summary>
    ''' The double-click setting is an Integer starting at 0, like the rest of the bank.
    ''' </summary>
    Public dtOption_Select_96 As Integer = 0                                    ' doubleクリック終了
    ' == Color 再表示
    Public dtOption_Select_97 As Integer = 0                                    'Color 再表示　Windows

    ' ==== Btn 表示        
    Public dtOption_Select_98 As Integer = 0                                    'Bth File Name
    ''' <summary>
    ''' From _98 on, the settings come in pairs where only the first carries a comment: 98/99,
    ''' 101/102 and 103/104, then 105/106 for B1 through 117/118 for B7. _100 and _119 stand alone.
    ''' </summary>
    Public dtOption_Select_99 As Integer = 0
    ' == Btn リセット表示
    Public dtOption_Select_100 As Integer = 0                                   'Bth ReSet テキスト全体表示 
    ' == Btn 優先テキスト
    Public dtOption_Select_101 As Integer = 0                                   'Bth Top left File BtnName
    Public dtOption_Select_102 As Integer = 0
    Public dtOption_Select_103 As Integer = 0                                   'Bth Top left Diear BtnName
    Public dtOption_Select_104 As Integer = 0
    ' == B1   
    Public dtOption_Select_105 As Integer = 0                                   'Bth B1
    Public dtOption_Select_106 As Integer = 0
    ' == B2   
    Public dtOption_Select_107 As Integer = 0                                   'Bth B2
    Public dtOption_Select_108 As Integer = 0
    ' == B3   
    Public dtOption_Select_109 As Integer = 0                                   'Bth B3
    Public dtOption_Select_110 As Integer = 0
    ' == B4   
    Public dtOption_Select_111 As Integer = 0                                   'Bth B4
    Public dtOption_Select_112 As Integer = 0
    ' == B5   
    Public dtOption_Select_113 As Integer = 0                                   'Bth B5
    Public dtOption_Select_114 As Integer = 0
    ' == B6   
    Public dtOption_Select_115 As Integer = 0                                   'Bth B6
    Public dtOption_Select_116 As Integer = 0
    ' == B7   
    Public dtOption_Select_117 As Integer = 0                                   'Bth B7
    ''' <summary>
    ''' The last setting in the bank, _119, is the debug-screen background. Any new setting would be
    ''' _120, which does not yet exist as a field.
    ''' </summary>
    Public dtOption_Select_118 As Integer = 0
    ' == Debug 画面　表示　背景色
    Public dtOption_Select_119 As Integer = 0

    '*** オプションデータ
    Public dtOption_File_Date As String = ""
    ''' <summary>
    ''' Both option dates start as empty strings. The initializer sets dtOption_Proc_Date to today's
    ''' date as eight zero-padded digits in yyyyMMdd order, so a March date gives 03 for the month
    ''' part.
    ''' </summary>
    Public dtOption_Proc_Date As String = ""

    '*** Windows データ
    Public dtOption_Windows_Desktop As Char = "N"
    ''' <summary>
    ''' Each Windows-folder flag is a single Char starting at "N"; it is compared as a character,
    ''' not as a string.
    ''' </summary>
    Public dtOption_Windows_Documents As Char = "N"
    Public dtOption_Windows_Music As Char = "N"
    Public dtOption_Windows_Pictures As Char = "N"
    Public dtOption_Windows_Videos As Char = "N"
    Public dtOption_Windows_Favorites As Char = "N"
    Public dtOption_Windows_Application As Char = "N"
    Public dtOption_Windows_Start As Char = "N"
    Public dtOption_Windows_StartUp As Char = "N"
    Public dtOption_Windows_Sendto As Char = "N"
    Public dtOption_Windows_Program_Files As Char = "N"
    Public dtOption_Windows_File_System As Char = "N"
    Public dtOption_Windows_Tools As Char = "N"
    Public dtOption_Windows_User_Profile As Char = "N"
    Public dtOption_Windows_Templates As Char = "N"
    'ー＞2022.022/04/24 無使用フォルダー初期値
    Public dtOption_Nou_Use_Index_Type As Integer = 0      '無使用インデックスタイプ
    ''' <summary>
    ''' The width of 100 is the only non-zero default in this group; the type, colour, text and icon
    ''' values all start at 0.
    ''' </summary>
    Public dtOption_Non_Use_Width As Integer = 100         '無使用幅
    Public dtOption_Non_Use_Color_No As Integer = 0        '無使用カラーNO
    Public dtOption_Non_Use_Text_No As Integer = 0         '無使用 テキスト No ='1.File or 2.Dir
    Public dtOption_Non_Use_Icon As Integer = 0            '無使用 アイコン付加 'No=0 / Yes=1
    Public dtOption_Non_Use_Icon_No As Integer = 0         '無使用アイコンNO='1=File 2=Dir 3=DDir 4Image


    '*** カラーフォーム
    Public dtColor(135) As Color                                                'カラー　名  135 + 1
    ''' <summary>
    ''' Both arrays have an upper bound of 135. The initializer fills indices 0 to 133 with a name
    ''' and the matching Color, and each name begins with its own index and a space; for example,
    ''' slot 40 holds "40 DimGray" and Color.DimGray.
    ''' </summary>
    Public dtColor_Name(135) As String                                          'カラー　名
    ''' <summary>
    ''' Each default colour is stored four ways: a table number, the matching dtColor_Name text, a
    ''' Color, and its R, G, B and A channels. The number and name agree with the table: 40 is
    ''' DimGray at dtColor(40) and 130 is White at dtColor(130). Nothing here keeps the four in
    ''' step, so changing one means changing all of them.
    ''' </summary>
    Public dtOption_Color_Form_Color_No As Short = 40                           'カラーフォルム カラーNo
    Public dtOption_Color_Form_Color_Name As String = "40 DimGray"
    Public dtOption_Color_Form_Color As Color = Color.DimGray
    ''' <summary>
    ''' R, G, B and A are Byte properties widened into Short fields, so they hold 0 to 255. They are
    ''' read from the named Color when the module loads, not looked up from the colour number.
    ''' </summary>
    Public dtOption_Color_Form_Color_R As Short = Color.DimGray.R
    Public dtOption_Color_Form_Color_G As Short = Color.DimGray.G
    Public dtOption_Color_Form_Color_B As Short = Color.DimGray.B
    Public dtOption_Color_Form_Color_A As Short = Color.DimGray.A
    Public dtOption_Color_Form_Font_No As Short = 130                           'カラーフォルム カラーNo
    Public dtOption_Color_Form_Font_Name As String = "130 White"
    Public dtOption_Color_Form_Font As Color = Color.White
    Public dtOption_Color_Form_Font_R As Short = Color.White.R
    Public dtOption_Color_Form_Font_G As Short = Color.White.G
    Public dtOption_Color_Form_Font_B As Short = Color.White.B
    Public dtOption_Color_Form_Font_A As Short = Color.White.A

    ' == フォーム 表示色
    Public dtOption_Color_Menu_Button_No As Short = 43                          'メニュー ボタン カラーNo
    ''' <summary>
    ''' The menu button defaults to 43 Gray with a 130 White font; both numbers index the same names
    ''' in dtColor_Name once the table is filled.
    ''' </summary>
    Public dtOption_Color_Menu_Button_Name As String = "43 Gray"
    Public dtOption_Color_Menu_Button As Color = Color.Gray
    Public dtOption_Color_Menu_Button_R As Short = Color.Gray.R
    Public dtOption_Color_Menu_Button_G As Short = Color.Gray.G
    Public dtOption_Color_Menu_Button_B As Short = Color.Gray.B
    Public dtOption_Color_Menu_Button_A As Short = Color.Gray.A
    Public dtOption_Color_Menu_Button_Font_No As Short = 130                    'メニュー ボタン フォン カラーNo
    Public dtOption_Color_Menu_Button_Font_Name As String = "130 White"
    Public dtOption_Color_Menu_Button_Font As Color = Color.White
    Public dtOption_Color_Menu_Button_Font_R As Short = Color.White.R
    Public dtOption_Color_Menu_Button_Font_G As Short = Color.White.G
    Public dtOption_Color_Menu_Button_Font_B As Short = Color.White.B
    Public dtOption_Color_Menu_Button_Font_A As Short = Color.White.A

    '*** ショートカット 登録ボタン
    Public dtOption_Color_Shcat_Button_No As Short = 73                         'ショートカット ボタン カラーNo
    ''' <summary>
    ''' The shortcut button defaults to 73 Maroon with a 50 Ivory font, matching dtColor_Name(73)
    ''' and dtColor_Name(50).
    ''' </summary>
    Public dtOption_Color_Shcat_Button_Name As String = "73 Maroon"
    Public dtOption_Color_Shcat_Button As Color = Color.Maroon
    Public dtOption_Color_Shcat_Button_R As Short = Color.Maroon.R
    Public dtOption_Color_Shcat_Button_G As Short = Color.Maroon.G
    Public dtOption_Color_Shcat_Button_B As Short = Color.Maroon.B
    Public dtOption_Color_Shcat_Button_A As Short = Color.Maroon.A
    Public dtOption_Color_Shcat_Button_Font_No As Short = 50                    'ショートカット ボタン フォン カラーNo
    Public dtOption_Color_Shcat_Button_Font_Name As String = "50 Ivory"
    Public dtOption_Color_Shcat_Button_Font As Color = Color.Ivory
    Public dtOption_Color_Shcat_Button_Font_R As Short = Color.Ivory.R
    Public dtOption_Color_Shcat_Button_Font_G As Short = Color.Ivory.G
    Public dtOption_Color_Shcat_Button_Font_B As Short = Color.Ivory.B
    Public dtOption_Color_Shcat_Button_Font_A As Short = Color.Ivory.A

    '*** インデックス 表示色
    Public dtOption_Color_Index_Group_Font_No As Short = 9                      'インデックス Group フォン カラーNo
    ''' <summary>
    ''' The group, folder and file text colours all default to 9 Blue, the same entry as
    ''' dtColor_Name(9). The folder background is 68 LightYellow and the file background is 85
    ''' MistyRose.
    ''' </summary>
    Public dtOption_Color_Index_Group_Font_Name As String = "9 Blue"
    Public dtOption_Color_Index_Group_Font As Color = Color.Blue
    Public dtOption_Color_Index_Group_Font_R As Short = Color.Blue.R
    Public dtOption_Color_Index_Group_Font_G As Short = Color.Blue.G
    Public dtOption_Color_Index_Group_Font_B As Short = Color.Blue.B
    Public dtOption_Color_Index_Group_Font_A As Short = Color.Blue.A
    Public dtOption_Color_Index_Folder_Back_No As Short = 68                    'インデックス Folder 背景 カラーNo
    Public dtOption_Color_Index_Folder_Back_Name As String = "68 LightYellow"
    Public dtOption_Color_Index_Folder_Back As Color = Color.LightYellow
    Public dtOption_Color_Index_Folder_Back_R As Short = Color.LightYellow.R
    Public dtOption_Color_Index_Folder_Back_G As Short = Color.LightYellow.G
    Public dtOption_Color_Index_Folder_Back_B As Short = Color.LightYellow.B
    Public dtOption_Color_Index_Folder_Back_A As Short = Color.LightYellow.A
    Public dtOption_Color_Index_Folder_Font_No As Short = 9                    'インデックス Folder フォン カラーNo
    Public dtOption_Color_Index_Folder_Font_Name As String = "9 Blue"
    Public dtOption_Color_Index_Folder_Font As Color = Color.Blue
    Public dtOption_Color_Index_Folder_Font_R As Short = Color.Blue.R
    Public dtOption_Color_Index_Folder_Font_G As Short = Color.Blue.G
    Public dtOption_Color_Index_Folder_Font_B As Short = Color.Blue.B
    Public dtOption_Color_Index_Folder_Font_A As Short = Color.Blue.A
    Public dtOption_Color_Index_File_Back_No As Short = 85                      'インデックス Folder 背景 カラーNo
    Public dtOption_Color_Index_File_Back_Name As String = "85 MistyRose"
    Public dtOption_Color_Index_File_Back As Color = Color.MistyRose
    Public dtOption_Color_Index_File_Back_R As Short = Color.MistyRose.R
    Public dtOption_Color_Index_File_Back_G As Short = Color.MistyRose.G
    Public dtOption_Color_Index_File_Back_B As Short = Color.MistyRose.B
    Public dtOption_Color_Index_File_Back_A As Short = Color.MistyRose.A
    Public dtOption_Color_Index_File_Font_No As Short = 9                      'インデックス Folder フォン カラーNo
    Public dtOption_Color_Index_File_Font_Name As String = "9 Blue"
    Public dtOption_Color_Index_File_Font As Color = Color.Blue
    Public dtOption_Color_Index_File_Font_R As Short = Color.Blue.R
    Public dtOption_Color_Index_File_Font_G As Short = Color.Blue.G
    Public dtOption_Color_Index_File_Font_B As Short = Color.Blue.B
    Public dtOption_Color_Index_File_Font_A As Short = Color.Blue.A
    ''' <summary>
    ''' The delete colours default to 12 BurlyWood for the background and 119 Snow for the text,
    ''' matching those table slots.
    ''' </summary>
    Public dtOption_Color_Index_Delete_Back_No As Short = 12                    'インデックス Delete 背景 カラーNo
    Public dtOption_Color_Index_Delete_Back_Name As String = "12 BurlyWood"
    Public dtOption_Color_Index_Delete_Back As Color = Color.BurlyWood
    Public dtOption_Color_Index_Delete_Back_R As Short = Color.BurlyWood.R
    Public dtOption_Color_Index_Delete_Back_G As Short = Color.BurlyWood.G
    Public dtOption_Color_Index_Delete_Back_B As Short = Color.BurlyWood.B
    Public dtOption_Color_Index_Delete_Back_A As Short = Color.BurlyWood.A
    Public dtOption_Color_Index_Delete_Font_No As Short = 119                  'インデックス Delete フォン カラーNo
    Public dtOption_Color_Index_Delete_Font_Name As String = "119 Snow"
    Public dtOption_Color_Index_Delete_Font As Color = Color.Snow
    Public dtOption_Color_Index_Delete_Font_R As Short = Color.Snow.R
    Public dtOption_Color_Index_Delete_Font_G As Short = Color.Snow.G
    Public dtOption_Color_Index_Delete_Font_B As Short = Color.Snow.B
    Public dtOption_Color_Index_Delete_Font_A As Short = Color.Snow.A
    ''' <summary>
    ''' The hold colours default to 115 Silver for the background and 85 MistyRose for the text.
    ''' </summary>
    Public dtOption_Color_Index_Hold_Back_No As Short = 115                  'インデックス Hold 背景 カラーNo
    Public dtOption_Color_Index_Hold_Back_Name As String = "115 Silver"
    Public dtOption_Color_Index_Hold_Back As Color = Color.Silver
    Public dtOption_Color_Index_Hold_Back_R As Short = Color.Silver.R
    Public dtOption_Color_Index_Hold_Back_G As Short = Color.Silver.G
    Public dtOption_Color_Index_Hold_Back_B As Short = Color.Silver.B
    Public dtOption_Color_Index_Hold_Back_A As Short = Color.Silver.A
    Public dtOption_Color_Index_Hold_Font_No As Short = 85                  'インデックス Hold フォン カラーNo
    Public dtOption_Color_Index_Hold_Font_Name As String = "85 MistyRose"
    Public dtOption_Color_Index_Hold_Font As Color = Color.MistyRose
    Public dtOption_Color_Index_Hold_Font_R As Short = Color.MistyRose.R
    Public dtOption_Color_Index_Hold_Font_G As Short = Color.MistyRose.G
    Public dtOption_Color_Index_Hold_Font_B As Short = Color.MistyRose.B
    Public dtOption_Color_Index_Hold_Font_A As Short = Color.MistyRose.A

    '*** 選択処理 関係
    Public dtOption_Color_Index_Select_Back_No As Short = 43                    'インデックス 選択 背景 カラーNo
    ''' <summary>
    ''' The selection colours reuse existing defaults: the background 43 Gray matches the menu
    ''' button, and the text 85 MistyRose matches the hold text.
    ''' </summary>
    Public dtOption_Color_Index_Select_Back_Name As String = "43 Gray"
    Public dtOption_Color_Index_Select_Back As Color = Color.Gray
    Public dtOption_Color_Index_Select_Back_R As Short = Color.Gray.R
    Public dtOption_Color_Index_Select_Back_G As Short = Color.Gray.G
    Public dtOption_Color_Index_Select_Back_B As Short = Color.Gray.B
    Public dtOption_Color_Index_Select_Back_A As Short = Color.Gray.A
    Public dtOption_Color_Index_Select_Font_No As Short = 85                  'インデックス Hold フォン カラーNo
    Public dtOption_Color_Index_Select_Font_Name As String = "85 MistyRose"
    Public dtOption_Color_Index_Select_Font As Color = Color.MistyRose
    Public dtOption_Color_Index_Select_Font_R As Short = Color.MistyRose.R
    Public dtOption_Color_Index_Select_Font_G As Short = Color.MistyRose.G
    Public dtOption_Color_Index_Select_Font_B As Short = Color.MistyRose.B
    Public dtOption_Color_Index_Select_Font_A As Short = Color.MistyRose.A

    '**********************************************************************************
    '       メッセージ
    '**********************************************************************************

    '*** メッセージフォーム
    Public dtMsgForm_Proc_Mode As String = ""                       ' メッセージフォーム処理Mode
    ''' <summary>
    ''' The message-form mode starts as an empty string while the message text starts as Nothing, so
    ''' only the mode can safely be measured before first use.
    ''' </summary>
    Public dtMsgForm_Proc_Msg As String                             ' 表示メッセージ
    ''' <summary>
    ''' The message control is a Short; 0 hides the message, and 1 or more names an entry, per its
    ''' comment.
    ''' </summary>
    Public dtMsgForm_Proc_Msg_Control As Short                      ' Msgテータス (0=非表示/1~=Entry)

    '*** Short メッセージ
    Structure DUmmy_dtShort
        ''' <summary>
        ''' One queued short message: Status and WTime are single-character codes, Top, Left and
        ''' Width are Shorts, and Coll_Proc and Msg are Strings. A new element has Char fields
        ''' Chr(0) and String fields Nothing.
        ''' </summary>
        Dim Status As Char
        Dim WTime As Char
        Dim Top As Short
        Dim Left As Short
        Dim Width As Short
        Dim Coll_Proc As String
        Dim Msg As String
    End Structure

    ''' <summary>
    ''' The message entry counter starts at 0, the wait state at "I", and the wait-time flag at "N".
    ''' </summary>
    Public dtShort_Msg_Entry As Short = 0                                       '短縮メッセージ管理
    Public dtShort_Wait As Char = "I"                                           'I=初期値 C=処理中
    Public dtShort_Msg_WTime As Char = "N"                                      '短縮メッセージ管理
    ' 0 = Short Form 処理
    Public dtShort_Msg_Max_Entry As Short = 10                                  '短縮メッセージ登録最大数
    ''' <summary>
    ''' Sized from dtShort_Msg_Max_Entry + 1, which is 11, this array has 12 slots, 0 to 11, and
    ''' that size is fixed when the module loads.
    ''' </summary>
    Public dtShort_Data(dtShort_Msg_Max_Entry + 1) As DUmmy_dtShort
    Public dtShort_Msg_Mode As String                                           '短縮メッセージ　表示モード'Non=非表示 'On=表示'
    Public dtShort_Msg_Top As Short                                             '短縮メッセージ　表示位置Top
    Public dtShort_Msg_Left As Short                                            '短縮メッセージ　表示位置Left
    Public dtShort_Msg_Width As Short                                           '短縮メッセージ　ウィンドウ幅
    Public dtShort_Msg_Call_Proc As String                                      '短縮メッセージ依頼プロセス
    Public dtShort_Msg As String                                                '短縮メッセージ
    ''' <summary>
    ''' The display time is a Short counted in tenths of a second, so a value of 30 means 3 seconds
    ''' and the largest value, 32767, is just under 55 minutes.
    ''' </summary>
    Public dtShort_Msg_Time As Short                                            '短縮メッセージ表示時間 x1/10=秒
    Public dtShort_Msg_Wait_Timer As Integer                                    '短縮メッセージ表示待ち時間
    Public dtShort_Msg_Loop As Short                                            '短縮メッセージ Loop 回数
    ''' <summary>
    ''' The interval of 200 and the check time of 500 are Shorts; the 15000 mentioned in the
    ''' interval comment still fits below the Short limit of 32767.
    ''' </summary>
    Public dtTool_Msg_Interval_Time As Short = 200                              ' 0=非表示 1=15000
    Public dtTool_Msg_Check_Time As Short = 500                                 'F1 Key 判別時間

    '*** Toole メッセージ
    Structure DUmmy_dtTool
        ''' <summary>
        ''' The tool-message record matches the short-message record except that it has no WTime
        ''' field.
        ''' </summary>
        Dim Status As Char
        Dim Top As Short
        Dim Left As Short
        Dim Width As Short
        Dim Coll_Proc As String
        Dim Msg As String
    End Structure
    Public dtTool_Mouse_Point As Point                                          'マウスポインの位置
    Public dtTool_Mouse_Select As String                                        'F1　キー||CND+Y||ALT+Y
    ''' <summary>
    ''' The mouse-event field holds a MouseEventArgs reference and is Nothing until assigned, so
    ''' reading its Button or Location before then throws.
    ''' </summary>
    Public dtTool_Button As MouseEventArgs                                      'マウス
    Public dtTool_Msg_Entry As Short = 0                                        'Pool=1~ 処理中 Form 処理 表示
    Public dtTool_Wait As Char = "I"                                            'I=初期値 C=処理中
    Public dtTool_Msg_Request As Char = "N"                                     'ヘルプメッセージ管理
    Public dtTool_Msg_Max_Entry As Short = 5                                    'Toole メッセージ登録数
    ''' <summary>
    ''' Sized from dtTool_Msg_Max_Entry + 1, which is 6, this array has 7 slots, 0 to 6.
    ''' </summary>
    Public dtTool_Data(dtTool_Msg_Max_Entry + 1) As DUmmy_dtTool
    Public dtTool_Msg_Mode As String                                           'Toowメ ージ　表示モード'Non=非表示 'On=表示'
    Public dtTool_Msg_Top As Short                                             'Tool メッセージ　表示位置Top
    Public dtTool_Msg_Left As Short                                            'Tool　表示位置Left
    Public dtTool_Msg_Width As Short                                           'Tool　表示幅
    Public dtTool_Msg_Call_Proc As String                                         'Tool依頼プロセス
    Public dtTool_Msg As String                                                'Tool表示メッセージ
    ''' <summary>
    ''' The tool display time is a Long while dtShort_Msg_Time is a Short, so copying a value above
    ''' 32767 from here into the short-message field overflows.
    ''' </summary>
    Public dtTool_Msg_Time As Long                                            'Tool短c表示時間 x1/10=秒
    Public dtTool_Msg_Wait_Timer As Integer                                    'Tool表示待ち時間
    Public dtTool_Msg_Loop As Short                                            'Tool Loop 回数

    '*** メセージボックス
    Public dtMsgBox_Title_Info As String = "Friend of Shortcut *info "
    ''' <summary>
    ''' All three message-box titles end in a space, so a suffix appended straight after them stays
    ''' separated by one blank.
    ''' </summary>
    Public dtMsgBox_Title_Error As String = "Friend of Shortcut *error "
    Public dtMsgBox_Title_Wanig As String = "Friend of Shortcut *warning "
    Public dtMsgBox_Msg As String

    ''' <summary>
    ''' The upper bound of 5 gives six message lines, indices 0 to 5. The ID, text and answer fields
    ''' beside the array start as Chr(0) and Nothing.
    ''' </summary>
    Public dsMsgOK_Msg(5) As String
    Public dsMsgOK_ID As Char
    Public dsMsgOK_Text As String
    Public dsMsgOK_Anser As String

    Public dsMsgDialog_Msg As String
    Public dsMsgDialog_Anser As String
    Public dsMsgDialog_Mouse_Point As Point

    ''' <summary>
    ''' The menu form mode is compared as text against INIT, Start and TERM; under binary comparison
    ''' the case must match exactly.
    ''' </summary>
    Public dfMenu_Form_Mode As String = "INIT"                                  ' INIT = Close / Start = 起動 / TERM = 終了

    '******************************************************* 
    '   *** メニューフォーム
    Public dtLeft_Form_Req_Top As Short                                         'メニュー フォームリクエスト Left　表示位置
    ''' <summary>
    ''' The request position and menu entry are Shorts starting at 0 until a menu request fills
    ''' them.
    ''' </summary>
    Public dtLeft_Form_Req_Left As Short                                        'メニュー フォームリクエスト Left　表示位置
    Public dtLeft_Form_Req_Menu_Entry As Short                                  '依頼メニュー お番号

    Public dtLeft_Form_Proc_Mode As Char = "N"                                  'Y = 処理中 N = 待機中
    Public dtLeft_Form_Max_Entry As Short = 10                                  'メニューフォーム 閲覧数
    Public dtLeft_Form_Call_Width As Short
    Public dtLeft_Form_Height As Short
    Public dtLeft_Form_Width As Short
    ''' <summary>
    ''' Both menu arrays are sized from dtLeft_Form_Max_Entry with no +1, giving 11 slots, 0 to 10,
    ''' so the maximum entry is itself the last valid index.
    ''' </summary>
    Public dtLeft_Form_Menu(dtLeft_Form_Max_Entry) As String                    'メニューフォーム メニュー名
    Public dtLeft_Form_Image(dtLeft_Form_Max_Entry) As Short                    'メニューフォーム 色出力 Image No
    Public dtLeft_Form_Entry As Short                                           'FOAD 管理
    Public dtLeft_Form_Timer_Count As Short                                     'FOAD 表示カウント数
    Public dtLeft_Form_Select As Short                                      '1=Index 2=Page 3=Group 4=Use_Gruop 5=Help
    Public dtLeft_Form_Title As String

    '*** Help･Control パネル
    Public dtHelpForm_Mode As String                                            'HelpForm処理モード
    ''' <summary>
    ''' The help form opens at Top 22 and Left 1000 with a size of 960 by 780; these are Shorts, so
    ''' any position must stay within plus or minus 32767.
    ''' </summary>
    Public piHelpForm_TopOpen As Short = 22
    Public piHelpForm_LeftOpen As Short = 1000
    Public piHelpForm_Height As Short = 780
    Public piHelpForm_Width As Short = 960
    ''' <summary>
    ''' The Char fields here have no initializer and start as Chr(0), which matches no letter code
    ''' such as "Y" or "N".
    ''' </summary>
    Public dtLoadlin_Form_Mode As Char
    Public dtControl_Dbbag_Form As Char
    Public dtControl_Debag_Index_Entry As Short
    Public dtControl_Debag_Entry As Short
    Public dtControl_Debag_List As String


    '*** プロセス管理 
    Structure Dummy_dtProcess
        ''' <summary>
        ''' One tracked process: Process_No is an Integer, while Start_Time and Ended_Time are kept
        ''' as strings, so any ordering of them compares text rather than times.
        ''' </summary>
        Dim Entry As Short
        Dim Proc As String
        Dim Status As Char
        Dim Process_No As Integer
        Dim Start_Time As String
        Dim Ended_Time As String
        Dim Path As String
    End Structure
    ''' <summary>
    ''' dtProcess_Proc is sized from dtProcess_Proc_Max_Entry + 1, which is 26, giving 27 slots.
    ''' dtProcess_Edit is a single scratch record; because the structure is copied on assignment,
    ''' edits to it reach the array only when it is assigned back.
    ''' </summary>
    Public dtProcess_Entry As Short
    Public dtProcess_Proc_Return As Char
    Public dtProcess_Proc_Entry As Short
    Public dtProcess_Proc_Use_Entry As Short = 0                                'プロセス管理 使用数
    Public dtProcess_Proc_Max_Entry As Short = 25                               'プロセス管理　最大数
    Public dtProcess_Proc(dtProcess_Proc_Max_Entry + 1) As Dummy_dtProcess
    Public dtProcess_Edit As Dummy_dtProcess

    '*** ファイル更新 
    Structure Dummy_dtWatcher
        ''' <summary>
        ''' Every field of the watcher record is a String, including Status, unlike the Char status
        ''' codes used in most other records here.
        ''' </summary>
        Dim Status As String
        Dim File_Name As String
        Dim File_Kaku As String
        Dim Path As String
    End Structure
    Public dtWatcher_Request As String
    Public dtWatcher_File_Count As Short
    Public dtWatcher_File_Path As String
    Public dtWatcher_File_Name As String
    Public dtWatcher_File_Kaku As String
    Public dtWatcher_File_Time As Date

    ''' <summary>
    ''' The watcher status starts at "N", the wait flag at "W", and the wait timer at 200.
    ''' </summary>
    Public dtWatcher_Status As Char = "N"                                       'N=none R=Reqest/ W = Waiting / I = Init terminal
    Public dtWatcher_Wait As Char = "W"                                         'W:wait or None : Not wait
    Public dtWatcher_Wait_Timer As Short = 200                                  'ワァッチャーWaitig
    Public dtWatcher_Proc_Entry As Short = 0
    Public dtWatcher_Proc_Use_Entry As Short = 0                                'プロセス管理 使用数
    Public dtWatcher_Proc_Max_Entry As Short = 20                               'プロセス管理　最大数
    ''' <summary>
    ''' Sized from dtWatcher_Proc_Max_Entry + 1, which is 21, the watcher table has 22 slots, 0 to
    ''' 21.
    ''' </summary>
    Public dtWatcher_Proc(dtWatcher_Proc_Max_Entry + 1) As Dummy_dtWatcher

    Public dtWatcher_Change_Status As String
    Public dtWatcher_Change_Path As String
    Public dtWatcher_Change_File_Name As String
    Public dtWatcher_Change_File_Kaku As String
    Public dtWatcher_Proc_Status As String
    Public dtWatcher_Proc_Path As String
    Public dtWatcher_Proc_File_Name As String
    Public dtWatcher_Proc_File_Kaku As String

    'Series = DRP Reqest / SET - Mast_Save / TERM　ワァッチャー終了処理
    Public dfMenu_Form_Index_Term_Check_Count As Short = 0
    ''' <summary>
    ''' The close and menu timers are Long values starting at 0; the term-check count is a Short.
    ''' </summary>
    Public dfMenu_Form_Index_Close_Timer As Long = 0
    Public dfMenu_Form_Index_Close_Timer_Now As Long = 0
    Public dfMenu_Form_Menu_Close_Timer As Long = 0
    Public dfMenu_Form_Menu_Close_Time As Long = 0
    Public dfMenu_Form_Menu_Close_Timer_Now As Long = 0
    Public dtMenu_Form_DOWN_Mode As Char = "N"                                  'MENU_DOWN
    Public dtMenu_Form_UP_Mode As Char = "N"                                    'MENU_UP

    '*** ヒストリー TEMP
    Public dtHistory_File_Error As String                                       'ヒストリー ファイル読み込み エラー 
    ''' <summary>
    ''' One history record: the access date is a real Date, so history entries can be compared
    ''' chronologically, while Type and Status are single-character codes.
    ''' </summary>
    Structure Dummy_History_Data
        Dim Access_Date As Date
        Dim Type As Char
        Dim Status As Char
        Dim Path As String
    End Structure

    Public dtHistory_Entry As Short                                             'ヒストリー 総数
    Public dtHistory_Sort_Entry As Short                                        'ヒストリー Sort 数
    Public dtHistory_File_Count As Short
    Public dtHistory_Data_Count As Short
    Public dtHistory_File_Name As String
    Public dtHistory_File_Path As String
    Public dtHistory_File_Time As Date
    Public dtHistory_Add_Path As String
    Public dtHistory_Data_Read As Dummy_History_Data
    Public dtHistory_Data_Add As Dummy_History_Data
    Public dtHistory_Use_Entry As Short = 0                                     'ヒストリー 使用中数
    ''' <summary>
    ''' The history file status starts at "N".
    ''' </summary>
    Public dtHistory_File_Status As Char = "N"                                  'ヒストリー Y=データファイル有り Y=データファイル無し
    Public dtHistory_Proc_Max_Entry As Short = 150                              'ヒストリー 処理最大数
    Public dtHistory_Max_Entry As Short = 400                                   'ヒストリー 最大数
    ''' <summary>
    ''' Sized from dtHistory_Max_Entry + 1, which is 401, the history table has 402 slots. That
    ''' covers both the 400 maximum and the 150 processing limit, and it does not change if either
    ''' limit is changed later.
    ''' </summary>
    Public dtHistory_Data(dtHistory_Max_Entry + 1) As Dummy_History_Data
    Public dtIndex_History_Use_Entry As Short = 0                               'ローカル|ヒストリー
    ''' <summary>
    ''' Dummy_Index is declared further down the module, which VB permits. The upper bound of 301
    ''' gives 302 slots, 0 to 301, enough for the 300 history entries named in the extended-mode
    ''' comment.
    ''' </summary>
    Public dtIndex_History(301) As Dummy_Index                                  'ヒストリー|read data area

    '*** Enter メニュー フォーム INPUT
    Public dtDrop_Form_Call_Top As Short = 0                                    'DORP フォーム　表示位置　Top
    ''' <summary>
    ''' The drop form position and entry start at 0, and the maximum of 100 sizes both dtDrop_Path
    ''' and dtIndex_Drop.
    ''' </summary>
    Public dtDrop_Form_Call_Left As Short = 0                                   'DORP フォーム　表示位置　Left
    Public dtDrop_Form_Call_Entry As Short = 0
    Public dtDrop_Form_Max_Entry As Short = 100
    ''' <summary>
    ''' The drop form status starts at "O".
    ''' </summary>
    Public dtDrop_Form_Status As Char = "O"                                     'Drop 表示状態 O=初期状態
    ''' <summary>
    ''' Sized from dtDrop_Form_Max_Entry + 1, which is 101, this table has 102 slots, 0 to 101.
    ''' dtIndex_Drop is sized the same way, so one index range covers both tables.
    ''' </summary>
    Public dtDrop_Path(dtDrop_Form_Max_Entry + 1) As DDragDrop                  'Drop 格納デートエリア



    '*** ページ管理
    Public dtPage_Form_Button_Entry(15) As Short                                'メニューフォーム ボタン管理
    Public dtPage_Button_Max_Entry As Short = 15
    Public dtPage_Button_Entry(15) As Short
    Public dtPage_Button_Page_Entry(15) As Short                                ' ボタン ページのNo
    ''' <summary>
    ''' One page record: Start_Entry, Ended_Entry and Use_Entry are Shorts giving an index range and
    ''' its count, and Top and Height place the page.
    ''' </summary>
    Structure Dummy_Page
        Dim Entry As Short
        Dim Status As Char
        Dim Name As String
        Dim Top As Short
        Dim Height As Short
        Dim Start_Entry As Short
        Dim Ended_Entry As Short
        Dim Use_Entry As Short
    End Structure
    Public dtPage_Top As Short = 0
    ''' <summary>
    ''' The page-index maximum of 40 equals dtIndex_Form_Control_Entry and the number of
    ''' dtIndex_Form_ Entry/Mode pairs, 001 to 040.
    ''' </summary>
    Public dtPage_Index_Max_Entry As Short = 40                                 'page index作成用最大数
    Public dtPage_Make_Status As Char = "N"
    Public dtPage_Max_Entry As Short = 99                                       'ページ登録最大数
    ''' <summary>
    ''' dtPage is sized from dtPage_Max_Entry + 2, which is 101, giving 102 slots. dtGroup is sized
    ''' from the same expression rather than from dtGroup_Max_Entry; both maxima are 99, so the two
    ''' arrays have the same length.
    ''' </summary>
    Public dtPage(dtPage_Max_Entry + 2) As Dummy_Page
    Public dtPage_Form_Top As Short                                             'ページフォーム 表示位置 Top
    Public dtPage_Form_Left As Short                                            'ページフォーム 表示位置 Left
    Public dtPage_Form_Height As Short                                          'ページフォーム フォーム高さ
    Public dtPage_Form_Width As Short                                           'ページフォーム フォーム幅
    ''' <summary>
    ''' The page colour fields are Color values that start as Color.Empty, which has every channel
    ''' set to 0.
    ''' </summary>
    Public dtPage_Form_Button_Menu_Color As Color                              'ページフォーム メニューボタン 色
    Public dtPage_Form_Button_Color As Color                                    'ページフォーム ショートカット登録ボタン 色
    Public dtPage_Form_Button_Name As String                                    'ページフォーム ページボタン名
    Public dtPage_Form_Button_HDR As String                                     'ページフォーム ページボタンテキスト
    Public dtPage_Form_Button_Mode As Char                                      'ページフォーム ページボタン表示モード = N / S
    Public dtPage_Form_Select_Entry As Short                                    'ページフォーム 選択ボタン
    Public dtPage_Form_Page_Loop_Entry As Short                                 'ページフォーム 作業ループ数
    Public dtPage_Form_Page_Proc_Entry As Short                                 'ページフォーム Page_No 作業No
    Public dtPage_Form_Page_Last_Entry As Short                                 'ページフォーム Page_No 格納数
    Public dtPage_Form_Page_Max_Entry As Short                                  'ページフォーム ページ最大数
    Public dtPage_Form_Page_Start_Entry As Short                                'ページフォーム Page_No 格納数
    Public dtPage_Form_Page_Ended_Entry As Short                               'ページフォーム Page_No 格納数
    Public dtPage_Call_Mode As Char
    Public dtPage_Call_Index As Char
    Public dtPage_Call_Select_Entry As Short                                    'テキストデーター 管理
    Public dtPage_Call_Form_Top As Short
    Public dtPage_Call_Form_Left As Short
    Public dtPage_Call_Form_Width As Short
    Public dtPage_Call_Form_Page_Entry As Short
    Public dtPage_Return_Page_Entry As Short
    Public dtPage_Return_Index_Start_Entry As Short
    Public dtPage_Return_Index_Ended_Entry As Short
    Public dtPage_Return_Index_Make_Entry As Short
    Public dtPage_Select_Entry As Short
    Public dtPage_Entry As Short
    Public dtPage_Page_Max_Entry As Short
    Public dtPage_Page_Entry As Short
    Public dtPage_Index_Entry As Short
    Public dtPage_Button_Mode As Char
    Public dtPage_Button_HDR As String
    Public dtPage_Button_Name As String
    Public dtPage_Button_Color As Color
    Public dtPage_Button_Menu_Color As Color
    Public dtPage_List_Page As Short
    Public dtPage_List_Start_Page As Short
    Public dtPage_List_Ended_Page As Short
    Public dtPage_Proc_Entry As Short
    ''' <summary>
    ''' The page height and next-top fields are Shorts that start at 0 until a page layout pass
    ''' stores values in them.
    ''' </summary>
    Public dtPage_Height As Short                   '読込み高さ格納場所
    Public dtPage_Next_Top As Short                 '位置条件
    Public dtPage_Last_Entry As Short
    ''' <summary>
    ''' dtPage_Edit is a single scratch page record; edits to it do not affect dtPage until it is
    ''' assigned back.
    ''' </summary>
    Public dtPage_Edit As Dummy_Page

    '*** グループ管理
    Public dtGroup_Proc_Index_Entry As Short = 0                                '作業格納数
    ''' <summary>
    ''' All group counters start at 0; dtGroup_Max_Entry is 99, the same as dtPage_Max_Entry.
    ''' </summary>
    Public dtGroup_Proc_Index_Make_Entry As Short = 0                           '作業格納数
    Public dtGroup_Proc_Entry As Short = 0                                      'ｸﾞﾙｰﾌﾟ DATA 処理数
    Public dtGroup_Entry As Short = 0
    Public dtGroup_Anchor_Entry As Short = 0
    Public dtGroup_Last_Entry As Short = 0
    Public dtGroup_Max_Entry As Short = 99
    ''' <summary>
    ''' One group record: the group number, a status code, and the start, end and count of its index
    ''' range.
    ''' </summary>
    Structure Dummy_Use_Group
        Dim Group As Short
        Dim Status As Char
        Dim Index_Start_Entry As Short
        Dim Index_Ended_Entry As Short
        Dim Index_Use_Entry As Short
    End Structure
    Public dtGroup(dtPage_Max_Entry + 2) As Dummy_Use_Group
    Public dtGroup_Edit As Dummy_Use_Group

    '*** インデックス管理
    Structure Dummy_Index
        ''' <summary>
        ''' The main index record, stored in dtIndex, dtIndex_Mast, dtIndex_Save, dtIndex_History,
        ''' dtIndex_Windows and dtIndex_Drop and in many single fields. It holds position and size
        ''' Shorts, single-character flags, path and name strings, image data and colour numbers. It
        ''' is a value type, so copying one element to another copies every field.
        ''' </summary>
        Dim Entry As Short
        Dim Page As Short
        Dim Page_Entry As Short
        Dim Group As Short
        Dim Group_Entry As Short
        Dim Top As Short
        Dim Left As Short
        Dim Height As Short
        Dim Width As Short
        Dim Button_Width As Short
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
        Dim Text_Count As Short
        Dim File_Name As String
        Dim File_Kaku As String
        ''' <summary>
        ''' Size, Access_Date and Write_Date are strings, so ordering them compares text: "9" sorts
        ''' after "10" because the first characters are compared.
        ''' </summary>
        Dim Size As String
        Dim Access_Date As String
        Dim Write_Date As String
        Dim Comment_Line As Char
        Dim Fuka_Line As Char
        Dim Image_ID As Char
        ''' <summary>
        ''' Image_Number, Color_B_No and Color_F_No are Shorts; the colour numbers match the
        ''' numbering of the dtColor table.
        ''' </summary>
        Dim Image_Number As Short
        Dim Color_Mode As Char
        Dim Color_B_No As Short
        Dim Color_F_No As Short
    End Structure

    ''' <summary>
    ''' One colour entry: a number, its name, and its R, G, B and A channels, all Shorts.
    ''' dtIndex_Color holds 302 of these, from dtIndex_Color_Max_Entry + 1.
    ''' </summary>
    Structure Dummy_Index_Color
        Dim Color_No As Short
        Dim Color_Name As String
        Dim Color_R_No As Short
        Dim Color_G_No As Short
        Dim Color_B_No As Short
        Dim Color_A_No As Short
    End Structure

    ''' <summary>
    ''' Dummy_Button is declared further down the module, which VB permits; this single record holds
    ''' four button strings.
    ''' </summary>
    Public dtButton_Edit As Dummy_Button                                        'ボタンNo 
    ''' <summary>
    ''' These index counters are Shorts starting at 0; entry numbers beyond 32767 cannot be stored.
    ''' </summary>
    Public dtIndex_Entry As Short = 0                                           ' | Param Set = Read & write Loop entry
    Public dtIndex_Check_Entry As Short = 0                                     ' | Param Chack entry
    Public dtIndex_Resave_Entry As Short = 0                                    ' | file Save loopentry
    Public dtIndex_Make_Entry As Short = 0                                      ' | MENU作成のEntey
    Public dtIndex_No As Short = 0                                              ' | ordeyNo
    Public dtIndex_Proc_Entry As Short = 0                                      ' | Index 作業
    Public dtIndex_Copy_Entry As Short = 0                                      ' | Index 作業
    Public dtIndex_Proc_00_Entry As Short = 0                                   ' | RED用
    Public dtIndex_Proc_01_Entry As Short = 0                                   ' | RED用
    Public dtIndex_Last_Entry As Short = 0                                      ' | 最終Entry
    Public dtIndex_DROP_Entry As Short
    Public dtIndex_Page_Entry As Short
    Public dtIndex_Mast_Last_Entry As Short                                     ' | マスター格納数
    Public dtIndex_Save_Entry As Short
    Public dtIndex_Save_Last_Entry As Short                                     ' | マスター |セーブ格納数
    ''' <summary>
    ''' Both maxima of 600 size dtIndex, dtIndex_Mast and dtIndex_Save with an upper bound of 601,
    ''' giving 602 slots each. Raising either value later leaves all three arrays at 602 slots.
    ''' </summary>
    Public dtIndex_Mast_Max_Entry As Short = 600                                ' | マスター格納数
    Public dtIndex_Save_Max_Entry As Short = 600                                ' | マスター |セーブ格納数
    Public dtIndex_Form_Top As Short                                            ' |
    Public dtIndex_Form_Mod As String                                           ' | 処理用フォーム起動・終了
    Public dtIndex_Form_Proc_Mode As String
    ''' <summary>
    ''' The index form can show 40 controls, matching the forty dtIndex_Form_ Entry/Mode pairs
    ''' below.
    ''' </summary>
    Public dtIndex_Form_Control_Entry As Short = 40                             'インデックス 表示可能数
    Public dfIndex_Form_Left As Short = 0                                       '|フォーム初期位置
    ''' <summary>
    ''' The minimum and maximum form widths, 300 and 706, equal the Width of dtFont rows 0 and 58,
    ''' the first and last regular rows of that table.
    ''' </summary>
    Public dtIndex_Form_Width_Mini As Short = 300                               '|Width初期
    Public dtIndex_Form_Width_Max As Short = 706                                'フォーム幅最大
    ''' <summary>
    ''' Each font step has four heights, S, M, L and X, rising in steps of about 12 or 13; for font
    ''' 090 they are 34, 47, 59 and 71, and for font 100 they are 38, 52, 65 and 78.
    ''' </summary>
    Public dtIndex_Form_S_090_Height As Short = 34                              'フォント 090高
    Public dtIndex_Form_M_090_Height As Short = 47
    Public dtIndex_Form_L_090_Height As Short = 59
    Public dtIndex_Form_X_090_Height As Short = 71
    Public dtIndex_Form_S_095_Height As Short = 36                              'フォント 095高
    Public dtIndex_Form_M_095_Height As Short = 50
    Public dtIndex_Form_L_095_Height As Short = 63
    Public dtIndex_Form_X_095_Height As Short = 76
    Public dtIndex_Form_S_100_Height As Short = 38                              'フォント 100高
    Public dtIndex_Form_M_100_Height As Short = 52
    Public dtIndex_Form_L_100_Height As Short = 65
    Public dtIndex_Form_X_100_Height As Short = 78
    ''' <summary>
    ''' Forty Entry/Mode pairs follow, from 001 to 040. Every Mode starts at "O" and every Entry
    ''' starts at 0.
    ''' </summary>
    Public dtIndex_Form_001_Entry As Short
    Public dtIndex_Form_001_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_002_Entry As Short
    Public dtIndex_Form_002_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_003_Entry As Short
    Public dtIndex_Form_003_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_004_Entry As Short
    Public dtIndex_Form_004_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_005_Entry As Short
    Public dtIndex_Form_005_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_006_Entry As Short
    Public dtIndex_Form_006_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_007_Entry As Short
    Public dtIndex_Form_007_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_008_Entry As Short
    Public dtIndex_Form_008_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_009_Entry As Short
    Public dtIndex_Form_009_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_010_Entry As Short
    Public dtIndex_Form_010_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_011_Entry As Short
    Public dtIndex_Form_011_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_012_Entry As Short
    Public dtIndex_Form_012_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_013_Entry As Short
    Public dtIndex_Form_013_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_014_Entry As Short
    Public dtIndex_Form_014_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_015_Entry As Short
    Public dtIndex_Form_015_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_016_Entry As Short
    Public dtIndex_Form_016_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_017_Entry As Short
    Public dtIndex_Form_017_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_018_Entry As Short
    Public dtIndex_Form_018_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_019_Entry As Short
    Public dtIndex_Form_019_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_020_Entry As Short
    Public dtIndex_Form_020_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_021_Entry As Short
    Public dtIndex_Form_021_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_022_Entry As Short
    Public dtIndex_Form_022_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_023_Entry As Short
    Public dtIndex_Form_023_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_024_Entry As Short
    Public dtIndex_Form_024_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_025_Entry As Short
    Public dtIndex_Form_025_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_026_Entry As Short
    Public dtIndex_Form_026_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_027_Entry As Short
    Public dtIndex_Form_027_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_028_Entry As Short
    Public dtIndex_Form_028_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_029_Entry As Short
    Public dtIndex_Form_029_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_030_Entry As Short
    Public dtIndex_Form_030_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_031_Entry As Short
    Public dtIndex_Form_031_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_032_Entry As Short
    Public dtIndex_Form_032_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_033_Entry As Short
    Public dtIndex_Form_033_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_034_Entry As Short
    Public dtIndex_Form_034_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_035_Entry As Short
    Public dtIndex_Form_035_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_036_Entry As Short
    Public dtIndex_Form_036_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_037_Entry As Short
    Public dtIndex_Form_037_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_038_Entry As Short
    Public dtIndex_Form_038_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_039_Entry As Short
    Public dtIndex_Form_039_Mode As Char = "O"                                 'Close
    Public dtIndex_Form_040_Entry As Short
    Public dtIndex_Form_040_Mode As Char = "O"                                 'Close
    ''' <summary>
    ''' The single records Update, Param, Init, 00, 01, Back, Property and Debag are scratch copies
    ''' of an index record. Because the structure is copied on assignment, each one is independent
    ''' of the arrays.
    ''' </summary>
    Public dtIndex_Update As Dummy_Index                                        ' |
    Public dtIndex_Param As Dummy_Index                                         ' |
    Public dtIndex_Init As Dummy_Index                                          ' |
    Public dtIndex_00 As Dummy_Index                                            ' |
    ''' <summary>
    ''' The anchor codes for records 00 and 01 are separate Char fields, not the Anchor member
    ''' inside those records.
    ''' </summary>
    Public dtIndex_00_Anchor As Char                                            ' | Ancher
    Public dtIndex_01 As Dummy_Index                                            ' |
    Public dtIndex_01_Anchor As Char                                            ' | Ancher
    ''' <summary>
    ''' The upper bound of 50 gives 51 slots, more than the 34 slots of dtWindows_File.
    ''' </summary>
    Public dtIndex_Windows(50) As Dummy_Index                                   ' | Window マスター
    Public dtIndex_Windows_Last_Entry As Short
    Public dtIndex_Back As Dummy_Index                                          ' |
    Public dtIndex_Drop(dtDrop_Form_Max_Entry + 1) As Dummy_Index               ' | Drop Index
    Public dtDrop_Index_Proc_Mode As Char
    Public dtDrop_Index_Entry As Short
    Public dtDrop_Index_Use_Entry As Short
    Public dtDrop_Index_Status As Char
    Public dtIndex_Property As Dummy_Index                                      ' |
    Public dtIndex_Debag As Dummy_Index
    ''' <summary>
    ''' The ended-form save mode starts as the text "Non_Save"; the proc mode and title start as
    ''' Nothing.
    ''' </summary>
    Public dsEnded_Form_Mode_Save As String = "Non_Save"
    Public dsEnded_Proc_Mode As String
    Public dsEnded_Form_Title As String
    ''' <summary>
    ''' dtIndex, dtIndex_Mast and dtIndex_Save each have 602 slots, 0 to 601. Copying a whole record
    ''' between them copies its fields, though any reference type inside would still be shared.
    ''' </summary>
    Public dtIndex(dtIndex_Mast_Max_Entry + 1) As Dummy_Index
    Public dtIndex_Mast(dtIndex_Mast_Max_Entry + 1) As Dummy_Index              ' | Param Set
    Public dtIndex_Save(dtIndex_Save_Max_Entry + 1) As Dummy_Index              ' | プロパティ格納
    ''' <summary>
    ''' The upper bound of 41 gives 42 button records, indices 0 to 41, which is two more than the
    ''' 40 index form controls.
    ''' </summary>
    Public dtButton_Index(41) As Dummy_Button
    Public dtIndex_Color_Use_Entry As Short = 0
    Public dtIndex_Color_Max_Entry As Short = 300
    ''' <summary>
    ''' Sized from dtIndex_Color_Max_Entry + 1, which is 301, this table has 302 slots, and the use
    ''' counter starts at 0.
    ''' </summary>
    Public dtIndex_Color(dtIndex_Color_Max_Entry + 1) As Dummy_Index_Color


    '*** TEMP
    Structure Dummy_Button                          'ボタンNo 
        ''' <summary>
        ''' Four button strings per record, the same count as dtMente_Button_Text_01 to _04.
        ''' </summary>
        Dim Button_01 As String
        Dim Button_02 As String
        Dim Button_03 As String
        Dim Button_04 As String
    End Structure

    ''' <summary>
    ''' The button-text work fields are Shorts starting at 0 and Strings starting as Nothing; they
    ''' hold lengths and pieces of button text between steps.
    ''' </summary>
    Public dtButton_Text_ORG As String
    Public dtButton_Text_CAT As String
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
    Public dtButton_Text_Count As Short
    Public dtButton_Text_Width As Short
    Public dtButton_Text_Left As String
    Public dtButton_Text_Right As String

    '--- Test
    Public dtFont_Dara_Max_Entry As Short = 59
    ''' <summary>
    ''' dtFont_Dara_Max_Entry of 59 sizes dtFont, and this entry counter starts at 0.
    ''' </summary>
    Public dtFont_Dara_Entry As Short


    ''' <summary>
    ''' One font-table row: a form Width and three Short values for fonts 090, 095 and 100.
    ''' </summary>
    Structure Dmy_Index_Data
        Dim Width As Short
        Dim Font_090 As Short
        Dim Font_095 As Short
        Dim Font_100 As Short
    End Structure
    ''' <summary>
    ''' Sized from dtFont_Dara_Max_Entry + 1, which is 60, dtFont has 61 slots, 0 to 60. The
    ''' initializer fills rows 0 to 59.
    ''' </summary>
    Public dtFont(dtFont_Dara_Max_Entry + 1) As Dmy_Index_Data                  ' フォント 100 脱字



    '***** テンポラリー *****
    Public dtParg_Icon_Retuen As Char
    Public dtParg_Icon_Kaku As String
    Public dtParg_Icon_Name As String

    ''' <summary>
    ''' A single colour copy record holding a background and a font colour set; see
    ''' Dummy_Index_Color_Copy.
    ''' </summary>
    Public dtIndex_Color_Copy As Dummy_Index_Color_Copy

    ''' <summary>
    ''' A single unused-index record. Its Image fields are references, so copying the record shares
    ''' the same Image objects.
    ''' </summary>
    Public dtIndex_Not_Use As Dummy_Not_Use_Index                               ' | 無使用 Index

    ''' <summary>
    ''' The Image fields are reference types inside a value-type structure. Copying the structure
    ''' copies the references, not the pictures, so disposing an image through one copy affects
    ''' every copy.
    ''' </summary>
    Public Structure Dummy_Not_Use_Index
        Dim Index_Type As Char                      '種類 'Text=1/Icon=2/Fonder=3
        Dim Index_Height As Short
        Dim Index_Button_Width As Short
        Dim Index_Width As Short
        Dim Index_Text_Mode As Char                 '' 1.File or 2.Dir
        Dim Index_Text As String
        Dim Index_Color_No As Short
        Dim Index_Color As Color
        Dim Index_Color_Font As Color
        Dim Index_Icon_Mode As Char                 '0=none / 1=File or 2.Folder or 3.Image
        Dim Index_Icon_Number As Short              '' Image ファイル用番号
        Dim Index_Icon_Image As Image               'Image.Image
        Dim Index_Icon_Image1 As Image              'Image.Image
        Dim Index_Icon_Image2 As Image
        Dim Index_Icon_Image3 As Image
        Dim Index_Icon_Image4 As Image
    End Structure

    ''' <summary>
    ''' The copy record holds the colour mode, then a background set and a font set, each with a
    ''' number, a name and four channel Shorts.
    ''' </summary>
    Structure Dummy_Index_Color_Copy
        Dim Color_Mode As Char
        Dim Color_B_No As Short
        Dim Color_B_Name As String
        Dim Color_B_R_No As Short
        Dim Color_B_G_No As Short
        Dim Color_B_B_No As Short
        Dim Color_B_A_No As Short
        Dim Color_F_No As Short
        Dim Color_F_Name As String
        Dim Color_F_R_No As Short
        Dim Color_F_G_No As Short
        Dim Color_F_B_No As Short
        Dim Color_F_A_No As Short
    End Structure
    ''' <summary>
    ''' The colour entry counter is an Integer, unlike the Short counters used elsewhere.
    ''' </summary>
    Public dtIndex_Color_Entry As Integer

    ''' <summary>
    ''' One folder icon: a name and an Image reference, which starts as Nothing until loaded.
    ''' </summary>
    Public Structure Icon_Folder
        Dim Name As String
        Dim Image As Image
    End Structure
    ''' <summary>
    ''' The letter string holds the 26 letters A to Z in order, so Mid(dtIcon_ABC_Name_Char, 3, 1)
    ''' and dtIcon_ABC_Name_Char.Chars(2) both give "C".
    ''' </summary>
    Public dtIcon_ABC_Name_Char As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"


    'ー＞2022.04.16 フォルダーアイコン
    Public dtIcon_Folder_Entry As Short = 0
    ''' <summary>
    ''' The last-entry value of 51 sizes dtIcon_Folder to 53 slots, 0 to 52.
    ''' </summary>
    Public dtIcon_Folder_Last_Entry As Short = 51
    Public dtIcon_Form_Call_Top As Short
    Public dtIcon_Form_Call_Left As Short
    Public dtIcon_Form_Call_Width As Short
    Public dtIcon_Folder(dtIcon_Folder_Last_Entry + 1) As Icon_Folder
    Public dtIcon_Form_Index_Type As Char
    Public dtIcon_Form_Select_Entry As Short
    Public dtIcon_Form_Return_Status As Short
    Public dtIcon_Form_Select_Type As Char
    Public dtIcon_Form_Top As Short
    Public dtIcon_Form_Left As Short

    '** TEMP *****
    Public Structure Dmy_Image
        ''' <summary>
        ''' One image slot: Name is a single Char, and Image is a reference that stays Nothing until
        ''' loaded.
        ''' </summary>
        Dim Entry As Short
        Dim No As Short
        Dim Name As Char
        Dim Image As Image
    End Structure
    ''' <summary>
    ''' The maximum of 100 sizes dtImage to 102 slots; the entry and last-entry counters start at 0.
    ''' </summary>
    Public dtImage_Max_Entry As Short = 100
    Public dtImage_Entry As Short
    Public dtImage_Last_Entry As Short
    Public dtImage(dtImage_Max_Entry + 1) As Dmy_Image

    '*** 処理用 *****
    Public dtAdd_File_Read_Max_Entry As Short = 100
    ''' <summary>
    ''' The read mode is a Char, so True and False from its comment have to be stored as single
    ''' characters, not as Booleans.
    ''' </summary>
    Public dtAdd_File_Read_Mode As Char                                         ' True/ False
    Public dtAdd_File_Entry As Short
    Public dtAdd_File_Read_Entry As Short
    Public dtAdd_File_Write_Entry As Short

    ''' <summary>
    ''' The drop-form make and index entries are Shorts starting at 0, and the anchor is a Char
    ''' starting as Chr(0).
    ''' </summary>
    Public dtDrop_Form_Meke_Entry As Short
    Public dtDrop_Form_Index_Entry As Short
    Public dtDrop_Form_Anchor As Char

    ''' <summary>
    ''' These parameter-reading fields start at 0 or Nothing; dtParam_Make_Mode explicitly starts at
    ''' 0 (off).
    ''' </summary>
    Public dtParam_Read_List As Short
    Public dtParam_Read_Group As Short
    Public dtParam_Make_Mode As Short = 0                           '0=Off / 1=On
    Public dtParam_Check_Error As Short                             ' 数値▲
    Public dtParam_Data_Anchor As Char
    Public dtParam_Data_Path As String


    ''' <summary>
    ''' The start mode begins as "INIT" and the loading mode as "DEACT"; both are compared as exact
    ''' text.
    ''' </summary>
    Public dsStart_Proc_Mode As String = "INIT"                     'INIT = 初期表示処理中 
    Public dsStart_Loading_Mode As String = "DEACT"                 'ACT = Happy End

    '*** メインフォーム
    Public dtMain_Form_Mode As String = "PROC"                      '表示モード Term=終了中 Proc=処理中
    ''' <summary>
    ''' The main form state fields use upper-case words such as PROC, START and TERM, and binary
    ''' comparison makes case significant.
    ''' </summary>
    Public dtMain_Form_Status As String = "START"                   'START/MAKE/WATER/PROC/END
    Public dtMain_Form_Term As String = "PROC"                      '処理終了 Proc = Jamp Term = Wait
    Public dtMain_Form_Return As String = "TERM"                    '戻リ値　TERM : FREE /STAY
    Public dtMain_Form_Top As Short
    Public dtMain_Form_Left As Short
    Public dfMain_Form_Height As Short
    Public dtMain_Form_Width As Short

    '*** メニューフォーム
    Public dfMenu_Form_Proc_Page As Short
    Public dfMenu_Form_Last_Page As Short
    Public dtMenu_Form_Width As Short
    Public dfMenu_Form_Height As Short
    Public dtMenu_Form_Status As String
    ''' <summary>
    ''' The menu index-make state starts as "Init" in mixed case, unlike the upper-case "INIT" of
    ''' dsStart_Proc_Mode; under binary comparison these two strings are not equal.
    ''' </summary>
    Public dtMenu_Form_Index_Make As String = "Init"                            'スタート
    Public dtMenu_Form_Index_UP_Make As Char = "N"
    Public dtMenu_Form_Index_DOWN_Make As Char = "N"
    Public dtMenu_Form_Index_Mode As String = "T"                               'T=ズット表示  N=常態　Y=オープン中
    ''' <summary>
    ''' The menu form geometry has three states. At start it is at Left -2 with Width 2, spanning -2
    ''' to 0; open, it is at Left 0 with Width 38; closed, it is at Left -1 with Width 2, so one
    ''' unit stays inside the screen edge.
    ''' </summary>
    Public dtMenu_Form_Top As Short = 0                   '低_表示位置TOP
    Public dtMenu_Form_Left As Short = -2                 '低_表示位置Left
    Public dtMenu_Form_Left_Start As Short = -2           '低_表示位置Left
    Public dtMenu_Form_Left_Open As Short = 0                   '低_表示位置Left
    Public dtMenu_Form_Left_Close As Short = -1                 '低_表示位置Left
    Public dtMenu_Form_Width_Close As Short = 2
    Public dtMenu_Form_Width_Start As Short = 2
    Public dtMenu_Form_Width_Open As Short = 38
    'ー＞2022.03.15 フォーム幅　条件
    Public dtMenu_Form_Open_Reqest As Char = "O"                ' 常態
    Public dtMenu_Form_Quit_Reqest As Char                      ' 終了 Reqest
    Public dtMenu_Form_Control_Reqest As Char                   ' Term = Quit
    Public dtMenu_Form_Windows_Mode As Short
    ''' <summary>
    ''' The quit, left and key modes start as "NO" in upper case, while dfMenu_Form_Term_Timer_Mode
    ''' uses "Yes" in mixed case.
    ''' </summary>
    Public dfMenu_Form_Quit_Mode As String = "NO"
    Public dfMenu_Form_Left_Mode As String = "NO"               ' 表示・非表示 OPEN / Free
    Public dfMenu_Form_KeyS_Mode As String = "NO"               ' Form Key Down Off
    ''' <summary>
    ''' The main and sub key states are single characters that switch between "N" and "L", starting
    ''' at "N".
    ''' </summary>
    Public dfMenu_Form_KeyS_Mode_Main As Char = "N"             ' Key の処理中ステータス/N=待機中　L=処理中
    Public dfMenu_Form_KeyS_Mode_Sub As Char = "N"              ' Key の処理中ステータス/N=待機中　L=処理中
    Public dfMenu_Form_KeyS_Entry As Short = 0                  ' キーの格納場所
    Public dfMenu_Form_KeyS_Select_Entry As Short = 0           ' SELECT 格納場所
    Public dfMenu_Form_KeyS_Button_Entry As Short = 0           ' Button 位置
    Public dfMenu_Form_KeyS_Proc_Entry As Short = 0             ' タイマー内実行マスター格納場所 

    Public dfMenu_Form_Page_Mode As String = "NO"
    Public dfMenu_Form_Term_Timer_Mode As String = "Yes"        'ON の時にタイマー稼働中
    ''' <summary>
    ''' Both menu timers are Single values starting at 0.
    ''' </summary>
    Public dfMenu_Form_Timer_0 As Single = 0
    Public dfMenu_Form_Timer_1 As Single = 0
    Public dfMenu_Form_Term_Mode As Char = "N"                  ' 0=クリア  1=木荷重宿或居ヴぇーた　2 =終了待ち

    '*** メニュー用インデックス テペ
    Public dtMenu_Group_Proc_Entry As Short = 0
    ''' <summary>
    ''' The menu group, page and index work counters are Shorts, most of them explicitly set to 0;
    ''' the last three have no initializer and also start at 0.
    ''' </summary>
    Public dtMenu_Group_Loop_Entry As Short = 0
    Public dtMenu_Group_Last_Entry As Short = 0
    Public dtMenu_Group_Max_Entry As Short = 0
    Public dtMenu_Group_Index_Start_Entry As Short = 0
    Public dtMenu_Group_Index_Proc_Entry As Short = 0
    Public dtMenu_Group_Index_Ended_Entry As Short = 0
    Public dtMenu_Group_Index_Make_Entry As Short = 0
    Public dtMenu_Page_Proc_Entry As Short = 0
    Public dtMenu_Page_Last_Entry As Short = 0
    Public dtMenu_Page_Max_Entry As Short = 0
    Public dtMenu_Index_Work_Entry As Short = 0
    Public dtMenu_Index_Loop_Entry As Short = 0
    Public dtMenu_Index_Check_Entry As Short = 0
    Public dtMenu_Index_Select_Entry As Short = 0
    Public dtMenu_Index_Proc_Entry As Short = 0
    Public dtMenu_Index_Last_Entry As Short = 0
    Public dtMenu_Index_Max_Entry As Short = 0
    Public dtMenu_Index_Start_Entry As Short
    Public dtMenu_Index_Ended_Entry As Short
    Public dtMenu_Index_Make_Entry As Short

    '*** メンテナンスフォーム
    Public dtMente_Form_Width As Short = 60                                     'フォーム幅
    ''' <summary>
    ''' The maintenance form is 60 wide by default, and its height is a Short starting at 0.
    ''' </summary>
    Public dtMente_Form_Height As Short                                         'フォーム高さ
    Public dtMente_Form_Index_Make As String = "Init"                           'スタート
    ''' <summary>
    ''' The maintenance panel mode starts at "T", and the key mode moves among "N", "Y" and "L".
    ''' </summary>
    Public dtMente_Form_Panel_Mode As Char = "T"                                'T=ズット表示  N=常態　Y=オープン中
    Public dtMente_Form_Key_Proc_Mode As String = "NO"                          'キー機能処理中表示
    Public dtMente_Form_Key_Mode As Char = "N"                                  'キー機能 N=受付ナシ　Y=受付中　L=処理中
    Public dtMente_Form_Control_Reqest As Char
    Public dtMente_Form_Index_DOWN_Mode As Char = "N"                           'MENTE_DOWN
    Public dtMente_Form_Index_UP_Mode As Char = "N"                             'MENTE_UP
    Public dtMente_Form_Index_Entey As Short
    Public dtMente_Form_Index_Top As Short
    Public dtMente_Form_Index_Left As Short
    Public dfMente_Form_KeyS_Mode As String
    Public dfMente_Form_KeyS_Proc_Entry As Short
    Public dfMente_Form_KeyS_Button_Entry As Short
    Public dfMente_Form_Key_Mode_Main As Char
    Public dfMente_Form_Key_Mode_Sub As Char

    '*** メンテナンス用インデックス テペ
    Public dtMente_Group_Proc_Entry As Short = 0
    ''' <summary>
    ''' The maintenance counters mirror the menu counters one for one, so the maintenance form keeps
    ''' its own positions separate from the menu form.
    ''' </summary>
    Public dtMente_Group_Loop_Entry As Short = 0
    Public dtMente_Group_Last_Entry As Short = 0
    Public dtMente_Group_Max_Entry As Short = 0
    Public dtMente_Group_Index_Proc_Entry As Short = 0
    Public dtMente_Group_Index_Start_Entry As Short = 0
    Public dtMente_Group_Index_Ended_Entry As Short = 0
    Public dtMente_Group_Index_Make_Entry As Short = 0
    Public dtMente_Page_Proc_Entry As Short = 0
    Public dtMente_Page_Last_Entry As Short = 0
    Public dtMente_Page_Max_Entry As Short = 0
    Public dtMente_Index_Work_Entry As Short = 0
    Public dtMente_Index_Check_Entry As Short = 0
    Public dtMente_Index_Loop_Entry As Short = 0
    Public dtMente_Index_Proc_Entry As Short = 0
    Public dtMente_Index_Select_Entry As Short = 0
    Public dtMente_Index_Last_Entry As Short = 0
    Public dtMente_Index_Max_Entry As Short = 0
    Public dtMente_Call_Select_Entry As Short
    Public dtMente_Call_Page_Entry As Short
    Public dtMente_Call_Form_Top As Short
    Public dtMente_Call_Form_Left As Short
    Public dtMente_Call_Form_Return As String                           'SET=Index項目選択済み

    ''' <summary>
    ''' The maintenance text fields hold a button's text split into up to four parts, matching the
    ''' four Button_ strings of Dummy_Button.
    ''' </summary>
    Public dtMente_Index_ReSet_Entry As Short                           ' 文字数オーバーエントリー格納
    Public dtMente_Button_Text As String                                ' 文字数オーバーボタン文字退避
    Public dtMente_Button_Text_01 As String                             ' 文字数オーバーボタン文字退避
    Public dtMente_Button_Text_02 As String                             ' 文字数オーバーボタン文字退避
    Public dtMente_Button_Text_03 As String                             ' 文字数オーバーボタン文字退避
    Public dtMente_Button_Text_04 As String                             ' 文字数オーバーボタン文字退避
    Public dtMente_Select_Proc_Entry As Short
    Public dtMente_Select_Back_Entry As Short
    Public dtMente_Form_Key_Botton_Entry As Short
    Public dtMente_Form_Key_Index_Entry As Short
    Public dtMente_Index_Delete_Entry As Short
    Public dtMente_Index_Select_Check As Char
    Public dtMente_Index_Start_Entry As Short
    Public dtMente_Index_Ended_Entry As Short
    Public dtMente_Index_Make_Entry As Short
    Public dtMente_Index_Anchor_Check As Char

    '*** オープンクローズ
    Public dfMenu_Form_Index_Close_Check_Count As Short = 0

    '*** 更新確認フォーム情報
    Public dtUpdate_Form_Call_Top As Short                                      'Call 元フォーム上
    ''' <summary>
    ''' The update form's call position, entry and mode fields start at 0 or Nothing until a caller
    ''' fills them before opening the form.
    ''' </summary>
    Public dtUpdate_Form_Call_Left As Short                                     'Call 元フォーム左
    Public dtUpdate_Form_Call_Width As Short                                    'Call 元フォーム幅
    Public dtUpdate_Form_Call_Index_Entry As Short                              'Call Index Entry
    Public dtUpdate_Form_Top As Short                                           'フォーム位置上
    Public dtUpdate_Form_Left As Short                                          'フォーム位置左
    Public dtUpdate_Form_Mode As String                                         '読込み方法 
    Public dtUpdate_Form_Updata_Mode As String
    Public dtUpdate_Form_Return As Char                                         '実行判定
    Public dtUpdate_Form_Select_Icon As Char                                    '実行ファイル　設定 Y / N
    ''' <summary>
    ''' The select type is a Char; the digits in its comment are stored as the characters "1", "2",
    ''' "3" and "5", not as numbers.
    ''' </summary>
    Public dtUpdate_Form_Select_Type As Char                                    '1 = Ind 2 = Page 3= Mente　5= Color
    Public dtUpdate_Form_Select_Entry As Short                                  'Index No
    Public dtUpdate_Form_After_Mode As Char                                     '更新後　新規カスラーオープン =Y / N
    ''' <summary>
    ''' The after-update colour sets mirror the option colour groups: a status, a number, a name, a
    ''' Color and four channel Shorts for both background and font.
    ''' </summary>
    Public dtUpdate_Form_After_Back_Color_Status As Short                                     '色表示ステータス
    Public dtUpdate_Form_After_Back_Color_No As Short                           '背景カラーNo
    Public dtUpdate_Form_After_Back_Color_Name As String                        '背景カラー名
    Public dtUpdate_Form_After_Back_Color As Color
    Public dtUpdate_Form_After_Back_Color_R As Short                            '選択戻しR
    Public dtUpdate_Form_After_Back_Color_G As Short                            '選択戻しR
    Public dtUpdate_Form_After_Back_Color_B As Short                            '選択戻しR
    Public dtUpdate_Form_After_Back_Color_A As Short                            '選択戻しR
    Public dtUpdate_Form_After_Font_Color_Status As Short                                    'フォントステータス
    Public dtUpdate_Form_After_Font_Color_No As Short                           'フォントカラーNo
    Public dtUpdate_Form_After_Font_Color_Name As String                        'フォントカラー名
    Public dtUpdate_Form_After_Font_Color As Color
    Public dtUpdate_Form_After_Font_Color_R As Short                            '選択戻し文字R
    Public dtUpdate_Form_After_Font_Color_G As Short                            '選択戻し文字R
    Public dtUpdate_Form_After_Font_Color_B As Short                            '選択戻し文字R
    Public dtUpdate_Form_After_Font_Color_A As Short                            '選択戻し文字R

    ' カラーフォーム
    Public dtColor_Entry As Short = 0
    ''' <summary>
    ''' The master and used colour counts both start at 134, which is the number of dtColor slots
    ''' the initializer fills, indices 0 to 133. The colour form status starts as "TERM".
    ''' </summary>
    Public dtColor_Master_Entry As Short = 134
    Public dtColor_Used_Entry As Short = 134
    Public dtColor_Form_Status As String = "TERM"
    Public dtColor_Form_Return As Short
    Public dtColor_Form_Top As Short
    Public dtColor_Form_Left As Short
    Public dtColor_Form_Call_Left As Short
    Public dtColor_Form_Select_Mode As Short


    ''' <summary>
    ''' The colour form keeps input, output and select colour sets, each with a number, a name, a
    ''' Color and its R, G, B and A channels.
    ''' </summary>
    Public dtColor_Form_Color_Title As String
    Public dtColor_Form_Input_Back_Color_No As Short
    Public dtColor_Form_Input_Back_Color_Name As String
    Public dtColor_Form_Input_Back_Color As Color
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
    Public dtColor_Form_Select_ComboBox As Short
    Public dtColor_Form_Select_Back_Color_Status As Short

    Public dtColor_Form_Output_Back_Color_No As Short
    Public dtColor_Form_Output_Back_Color_Name As String
    Public dtColor_Form_Output_Back_Color As Color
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

    '*** 処理用　外』内 
    Public dtExe_Prog_Status As String                                          '処理中

    ''' <summary>
    ''' One external-program entry: Kaku, Exe_Prog, Path and Operand are Strings, and Image is a
    ''' reference that starts as Nothing.
    ''' </summary>
    Public Structure Dummy_dtExe_Proc
        Dim Entry As Short                                              'エントリー
        Dim Status As Char                                              'エントリー
        Dim Kaku As String                                              '実行可能拡張子
        Dim Exe_Prog As String                                          'ControlPanel処理実行指定
        Dim Path As String                                              'Programパス
        Dim Operand As String                                           'Exeモジャーコマンド
        Dim Image As Image                                              'Exeモジャーコマンド
    End Structure

    Public dtExe_Prog_Entry As Short
    Public dtExe_Prog_Last_Entry As Short = 0
    Public dtExe_Prog_Select_Entry As Short = 0
    Public dtExe_Prog_Max_Entry As Short = 200
    Public dtExe_Prog_Dummy_00 As Dummy_dtExe_Proc
    Public dtExe_Prog_Dummy_01 As Dummy_dtExe_Proc
    ''' <summary>
    ''' Declared with dtExe_Prog_Max_Entry and no +1, this table has 201 slots, 0 to 200, so the
    ''' maximum itself is the last valid index.
    ''' </summary>
    Public dtExe_Prog(dtExe_Prog_Max_Entry) As Dummy_dtExe_Proc


    '*** アイコンファイル格納　処理用テンポラリー *****
    Public dtABC_Icon_Kaku As String                                            'File 拡張子　読み込みデータ退避
    ''' <summary>
    ''' The icon work fields keep one entry's extension, ID, type and number between steps.
    ''' </summary>
    Public dtABC_Icon_Kaku_ID As Char
    Public dtABC_Icon_Type As Char              ' 1.File2.Folder
    Public dtABC_Icon_Number As Short

    '*** アイコンファイル格納
    Public Structure Icon_ABC
        Dim Name As Char
        Dim Image As Image
    End Structure
    Public dtIcon_ABC_Entry As Short = 0
    Public dtIcon_ABC_Last_Entry As Short = 26
    ''' <summary>
    ''' Sized from dtIcon_ABC_Last_Entry + 1, which is 27, this table has 28 slots, two more than
    ''' the 26 letters in dtIcon_ABC_Name_Char.
    ''' </summary>
    Public dtIcon_ABC(dtIcon_ABC_Last_Entry + 1) As Icon_ABC

    '*** アイコンファイル格納
    Public Structure Icon_Image
        ''' <summary>
        ''' One icon image: Status and Type are single-character codes, and Image_Entry is a Short
        ''' slot number.
        ''' </summary>
        Dim Entry As Short
        Dim Status As Char
        Dim Type As Char
        Dim Name As String
        Dim File_Name As String
        Dim Kaku As String
        Dim Path As String
        Dim Image As Image
        Dim Image_Entry As Short
    End Structure
    Public dtIcon_Image_Entry As Short = 0
    Public dtIcon_Image_Make_Entry As Short = 0
    Public dtIcon_Image_Last_Entry As Short = 100
    ''' <summary>
    ''' Sized from dtIcon_Image_Last_Entry + 1, this table has 102 slots, 0 to 101.
    ''' </summary>
    Public dtIcon_Image(dtIcon_Image_Last_Entry + 1) As Icon_Image

    '*** TEmp 用２　Dmmy Data 
    Structure Dummy_Icon_Prog
        ''' <summary>
        ''' The program icon work record adds TID and TBL_Entry to the fields of Icon_Prog.
        ''' </summary>
        Dim Entry As Short
        Dim Status As Char
        Dim TID As Char
        Dim Type As Char
        Dim TBL_Entry As Short
        Dim Kaku As String
        Dim File_Name As String
        Dim Path As String
        Dim Image As Image
    End Structure

    Public dtParg_Icon_Max_Entry As Short = 300                     '' 内部ｎ処理用
    Public dtParg_Icon_Entry As Short
    Public dtParg_Icon_Last_Entry As Short
    Public dtParg_Icon_ID As Char
    Public dtParg_Icon_Type As Char
    Public dtParg_Icon_Number As Short
    ''' <summary>
    ''' Sized from dtParg_Icon_Max_Entry + 1, which is 301, this table has 302 slots.
    ''' </summary>
    Public dtParg_Icon(dtParg_Icon_Max_Entry + 1) As Dummy_Icon_Prog

    '*** 可変　外部アイコンファイル格納
    Public Structure Icon_Prog
        ''' <summary>
        ''' One external icon: Status and Type are Char codes, and Image is a reference that starts
        ''' as Nothing.
        ''' </summary>
        Dim Entry As Short
        Dim Status As Char
        Dim Type As Char
        Dim File_Name As String
        Dim Kaku As String
        Dim Path As String
        Dim Image As Image
    End Structure
    Public dtIcon_Prog_Entry As Short = 0
    Public dtIcon_Prog_Last_Entry As Short = 0
    Public dtIcon_Prog_Make_Entry As Short = 0
    Public dtIcon_Prog_Max_Entry As Short = 101
    ''' <summary>
    ''' Declared with dtIcon_Prog_Max_Entry and no +1, this table has 102 slots, 0 to 101, so 101 is
    ''' the last valid index.
    ''' </summary>
    Public dtIcon_Prog(dtIcon_Prog_Max_Entry) As Icon_Prog

    '*** ログ
    Public dcLog_File_Name As String = "\Friend_of_Shortcut_Log"    'ログ ファイル名
    ''' <summary>
    ''' The log name begins with a backslash but has no extension, and the log folder is Nothing
    ''' until set.
    ''' </summary>
    Public dcLog_File_Dir As String         'ログ ファイル名
    ''' <summary>
    ''' The output mode starts at "N" and the log mode at "O".
    ''' </summary>
    Public dcLog_Output_Mode As Char = "N"  'ログ 処理 Mode"
    Public dcLog_Mode As Char = "O"          'ログ 処理 Mode
    Public dcLog_Data As String
    Public dcLog_Data_Sub As String
    Public dcLog_Entry As Integer = 0
    Public dcLog_Max_Entry As Integer = 100

    Public dcLog_Count As Integer = 0
    Public dcLog_Index_Entry As Integer = 0
    Public dcLog_Index_List_Entry As Integer = 0

    ''' <summary>
    ''' Every field of a log record is a String, including Entry, so entries ordered by Entry
    ''' compare as text.
    ''' </summary>
    Structure Dummy_log
        Dim Entry As String
        Dim Time As String
        Dim Data As String
    End Structure
    ''' <summary>
    ''' Sized from dcLog_Max_Entry + 1, which is 101, the log list has 102 slots, 0 to 101.
    ''' </summary>
    Public dcLog_List(dcLog_Max_Entry + 1) As Dummy_log

    '**********************************************************************************
    '       初期設定
    '**********************************************************************************
    Public Sub Folder_Friend_Module_Table_Sub_First_Initilaize()
        ' Fills the key, registry, colour and font tables, then records the start time, two date
        ' strings, the user name and the host name. Each call overwrites all of them again. The
        ' date d is read once, so the Japanese date text and the weekday come from the same
        ' instant; c receives the DayOfWeek value.
        Dim c As Integer
        Dim d As DateTime = DateTime.Now

        '*** バージョンKEY
        drProgram_VerKey(0) = "VK00"
        ' Each version-key slot gets "VK" plus its own two-digit index, from "VK00" at 0 to "VK40"
        ' at 40, filling all 41 slots.
        drProgram_VerKey(1) = "VK01"
        drProgram_VerKey(2) = "VK02"
        drProgram_VerKey(3) = "VK03"
        drProgram_VerKey(4) = "VK04"
        drProgram_VerKey(5) = "VK05"
        drProgram_VerKey(6) = "VK06"
        drProgram_VerKey(7) = "VK07"
        drProgram_VerKey(8) = "VK08"
        drProgram_VerKey(9) = "VK09"
        drProgram_VerKey(10) = "VK10"
        drProgram_VerKey(11) = "VK11"
        drProgram_VerKey(12) = "VK12"
        drProgram_VerKey(13) = "VK13"
        drProgram_VerKey(14) = "VK14"
        drProgram_VerKey(15) = "VK15"
        drProgram_VerKey(16) = "VK16"
        drProgram_VerKey(17) = "VK17"
        drProgram_VerKey(18) = "VK18"
        drProgram_VerKey(19) = "VK19"
        drProgram_VerKey(20) = "VK20"
        drProgram_VerKey(21) = "VK21"
        drProgram_VerKey(22) = "VK22"
        drProgram_VerKey(23) = "VK23"
        drProgram_VerKey(24) = "VK24"
        drProgram_VerKey(25) = "VK25"
        drProgram_VerKey(26) = "VK26"
        drProgram_VerKey(27) = "VK27"
        drProgram_VerKey(28) = "VK28"
        drProgram_VerKey(29) = "VK29"
        drProgram_VerKey(30) = "VK30"
        drProgram_VerKey(31) = "VK31"
        drProgram_VerKey(32) = "VK32"
        drProgram_VerKey(33) = "VK33"
        drProgram_VerKey(34) = "VK34"
        drProgram_VerKey(35) = "VK35"
        drProgram_VerKey(36) = "VK36"
        drProgram_VerKey(37) = "VK37"
        drProgram_VerKey(38) = "VK38"
        drProgram_VerKey(39) = "VK39"
        drProgram_VerKey(40) = "VK40"

        '*** レジストリKEY
        drProgram_RegKey(0) = "REG_KEY_00"
        ' Each registry-key slot gets "REG_KEY_" plus its two-digit index, from "REG_KEY_00" to
        ' "REG_KEY_20", filling all 21 slots.
        drProgram_RegKey(1) = "REG_KEY_01"
        drProgram_RegKey(2) = "REG_KEY_02"
        drProgram_RegKey(3) = "REG_KEY_03"
        drProgram_RegKey(4) = "REG_KEY_04"
        drProgram_RegKey(5) = "REG_KEY_05"
        drProgram_RegKey(6) = "REG_KEY_06"
        drProgram_RegKey(7) = "REG_KEY_07"
        drProgram_RegKey(8) = "REG_KEY_08"
        drProgram_RegKey(9) = "REG_KEY_09"
        drProgram_RegKey(10) = "REG_KEY_10"
        drProgram_RegKey(11) = "REG_KEY_11"
        drProgram_RegKey(12) = "REG_KEY_12"
        drProgram_RegKey(13) = "REG_KEY_13"
        drProgram_RegKey(14) = "REG_KEY_14"
        drProgram_RegKey(15) = "REG_KEY_15"
        drProgram_RegKey(16) = "REG_KEY_16"
        drProgram_RegKey(17) = "REG_KEY_17"
        drProgram_RegKey(18) = "REG_KEY_18"
        drProgram_RegKey(19) = "REG_KEY_19"
        drProgram_RegKey(20) = "REG_KEY_20"

        '*** カラー
        dtColor_Name(0) = "0 AliceBlue"
        ' Each name begins with its own index followed by a space, and dtColor at the same index
        ' holds the matching System.Drawing.Color, so the text before the first space equals the
        ' array index; for example, "115 Silver" sits at index 115.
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
        ' Color.Transparent has an alpha of 0, so using entry 126 as a background shows whatever
        ' lies behind the control rather than a solid colour.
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

        '*** フォント幅
        dtFont(0).Width = 300
        ' In row i the Width is 300 + 7 × i, rising to 706 at row 58; row 10, for example, has
        ' Width 370 with values 57, 54 and 51. In every row Font_090 is larger than Font_095,
        ' which is larger than Font_100, and each column never decreases down the rows.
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
        ' Row 59 ends the table with Width 9999 and repeats row 58's values of 111, 105 and 100,
        ' so the values stop growing past Width 706.
        dtFont(59).Width = 9999
        dtFont(59).Font_090 = 111
        dtFont(59).Font_095 = 105
        dtFont(59).Font_100 = 100

        '*** 処理日
        dcProgram_Time_Start = DateTime.Now
        Format(Now, "HHmmss")
        ' The processing date is always eight zero-padded digits in yyyyMMdd order, so a day in
        ' March gives the month part 03.
        dtOption_Proc_Date = Format(Now, "yyyyMMdd")
        ' Year, Month and the VB Day function return plain integers, so there is no padding: March
        ' gives 3月, not 03月. Reading d rather than Now keeps this text on the same instant as the
        ' weekday.
        dcProgram_YyyyMmDd = Year(d) & "年" & Month(d) & "月" & Microsoft.VisualBasic.Day(d) & "日"
        ' The DayOfWeek value converts to an Integer from 0 for Sunday to 6 for Saturday, so the
        ' seven Case arms cover every possible value and one full-width weekday suffix is always
        ' appended.
        c = d.DayOfWeek
        Select Case c
            Case 0
                dcProgram_YyyyMmDd += "（日）"
            Case 1
                dcProgram_YyyyMmDd += "（月）"
            Case 2
                dcProgram_YyyyMmDd += "（火）"
            Case 3
                dcProgram_YyyyMmDd += "（水）"
            Case 4
                dcProgram_YyyyMmDd += "（木）"
            Case 5
                dcProgram_YyyyMmDd += "（金）"
            Case 6
                dcProgram_YyyyMmDd += "（土）"
        End Select

        ' SystemInformation.UserName returns the name of the user running the program, and
        ' Dns.GetHostName returns the local computer's host name. An exception from either call is
        ' not caught here and passes to the caller of this routine.
        dcProgram_User_Name = SystemInformation.UserName
        dcProgram_Host_Name = System.Net.Dns.GetHostName()
    End Sub

End Module
