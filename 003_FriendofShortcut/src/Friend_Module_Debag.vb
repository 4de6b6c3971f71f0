'***************************************************
' Friend of shortcut
'  Version 1.00
'　2020/12/23
'***************************************************
Imports System.IO

''' <summary>
''' Dumps the program's current state into the debug log: version and registry values, the option
''' selections 00 through 99, user, host, folder and window settings, and then the fields of each
''' index entry. Each log line is produced the same way: a label goes into dcLog_Data, the detail
''' text into dcLog_Data_Sub, and Friend_Module_Log_Sub_Debugi_Data is called, so both shared
''' strings must be set before each call and are overwritten by the next one.
''' Friend_Module_Log_Sub_Rireki_Data_Output is called once at the start and once on each side of
''' the index dump. A private routine copies each line of a parameter file in the process folder
''' into the same log under the label "List P".
''' </summary>
Module Friend_Module_Debag
    '--------------------------------------------------
    ' debug output
    '--------------------------------------------------
    Public Sub Friend_Module_Debag_Data_open()
        ' Holds a snapshot of dtIndex_Mast_Max_Entry, taken just before the index loop and used as
        ' its upper bound.
        Dim P_Result As Integer

        '--------------------------------------------------
        ' Directory Check
        '--------------------------------------------------
        Call Friend_Module_Etc_Sub_Temp_Dir_Check()

        '--------------------------------------------------
        ' debug set
        '--------------------------------------------------
        Call Friend_Module_log_Sub_Rireki_Data_Output()

        '--------------------------------------------------
        ' Registry 
        '--------------------------------------------------
        dcLog_Data = "調査資料 * Registry_Sub_Version"
        ' Writes the header line for the version block; dcLog_Data_Sub is not assigned before this
        ' call, so the line carries whatever detail text that string held on entry.
        Call Friend_Module_Log_Sub_Debugi_Data()
        ' Each name is followed by its value in angle brackets, so a program value and its
        ' registry counterpart sit side by side, e.g. "dcProgram_Version     <A>
        ' dcProgram_Reg_Version <B>", which makes a mismatch easy to spot.
        dcLog_Data_Sub = "dcProgram_Version     <" & dcProgram_Version & ">" _
                       & " dcProgram_Reg_Version <" & dcProgram_Reg_Version & ">" _
                       & " dcProgram_Revision    <" & dcProgram_Revision & ">" _
                       & " dcProgram_Reg_Revision<" & dcProgram_Reg_Revision & ">" _
                       & " dcProgram_key_Version <" & dcProgram_key_Version & ">" _
                       & " dcProgram_Reg_Key_Version<" & dcProgram_Reg_Key_Version & ">" _
                       & " dcProgram_key_Number  <" & dcProgram_key_Number & ">" _
                       & " dcProgram_Reg_Key_Number<" & dcProgram_Reg_Key_Number & ">" _
                       & " "
        ' The label is assigned after the detail string; the order does not matter as long as both
        ' are set before the call.
        dcLog_Data = "Reg_V *"
        Call Friend_Module_Log_Sub_Debugi_Data()

        ' As with the version header, this line reuses the detail text left from the previous
        ' call, here the version string.
        dcLog_Data = "調査資料 * Registry_Sub_Option"
        Call Friend_Module_Log_Sub_Debugi_Data()
        ' Options 00 to 19 sit inside the angle brackets and 20 to 29 follow the closing bracket
        ' with no new opening one, so with every value 0 the detail reads "Reg
        ' 00-29<0,...,0>0,...,0>".
        dcLog_Data_Sub = "Reg 00-29" _
                                   & "<" & dtOption_Select_00 _
                                   & "," & dtOption_Select_01 _
                                   & "," & dtOption_Select_02 _
                                   & "," & dtOption_Select_03 _
                                   & "," & dtOption_Select_04 _
                                   & "," & dtOption_Select_05 _
                                   & "," & dtOption_Select_06 _
                                   & "," & dtOption_Select_07 _
                                   & "," & dtOption_Select_08 _
                                   & "," & dtOption_Select_09 _
                                   & "," & dtOption_Select_10 _
                                   & "," & dtOption_Select_11 _
                                   & "," & dtOption_Select_12 _
                                   & "," & dtOption_Select_13 _
                                   & "," & dtOption_Select_14 _
                                   & "," & dtOption_Select_15 _
                                   & "," & dtOption_Select_16 _
                                   & "," & dtOption_Select_17 _
                                   & "," & dtOption_Select_18 _
                                   & "," & dtOption_Select_19 _
                                   & ">" _
                 & "" & dtOption_Select_20 _
                 & "," & dtOption_Select_21 _
                 & "," & dtOption_Select_22 _
                 & "," & dtOption_Select_23 _
                 & "," & dtOption_Select_24 _
                 & "," & dtOption_Select_25 _
                 & "," & dtOption_Select_26 _
                 & "," & dtOption_Select_27 _
                 & "," & dtOption_Select_28 _
                 & "," & dtOption_Select_29 _
                 & ">"
        dcLog_Data = "Reg_00-29 "
        Call Friend_Module_Log_Sub_Debugi_Data()

        ' Same shape as the first block: 30 to 39 inside the brackets, then the twenty values 40
        ' to 59 after the closing bracket.
        dcLog_Data_Sub = "Reg 30-59" _
                         & "<" & dtOption_Select_30 _
                         & "," & dtOption_Select_31 _
                         & "," & dtOption_Select_32 _
                         & "," & dtOption_Select_33 _
                         & "," & dtOption_Select_34 _
                         & "," & dtOption_Select_35 _
                         & "," & dtOption_Select_36 _
                         & "," & dtOption_Select_37 _
                         & "," & dtOption_Select_38 _
                         & "," & dtOption_Select_39 _
                         & ">" _
                         & "" & dtOption_Select_40 _
                         & "," & dtOption_Select_41 _
                         & "," & dtOption_Select_42 _
                         & "," & dtOption_Select_43 _
                         & "," & dtOption_Select_44 _
                         & "," & dtOption_Select_45 _
                         & "," & dtOption_Select_46 _
                         & "," & dtOption_Select_47 _
                         & "," & dtOption_Select_48 _
                         & "," & dtOption_Select_49 _
                         & "," & dtOption_Select_50 _
                         & "," & dtOption_Select_51 _
                         & "," & dtOption_Select_52 _
                         & "," & dtOption_Select_53 _
                         & "," & dtOption_Select_54 _
                         & "," & dtOption_Select_55 _
                         & "," & dtOption_Select_56 _
                         & "," & dtOption_Select_57 _
                         & "," & dtOption_Select_58 _
                         & "," & dtOption_Select_59 _
                         & ">"
        dcLog_Data = "Reg_30-59 "
        Call Friend_Module_Log_Sub_Debugi_Data()

        ' Last block: 60 to 69 inside the brackets and the thirty values 70 to 99 after them, so
        ' the three lines together cover options 00 through 99 once each.
        dcLog_Data_Sub = "Reg 60-99" _
                         & "<" & dtOption_Select_60 _
                         & "," & dtOption_Select_61 _
                         & "," & dtOption_Select_62 _
                         & "," & dtOption_Select_63 _
                         & "," & dtOption_Select_64 _
                         & "," & dtOption_Select_65 _
                         & "," & dtOption_Select_66 _
                         & "," & dtOption_Select_67 _
                         & "," & dtOption_Select_68 _
                         & "," & dtOption_Select_69 _
                         & ">" _
                         & "" & dtOption_Select_70 _
                         & "," & dtOption_Select_71 _
                         & "," & dtOption_Select_72 _
                         & "," & dtOption_Select_73 _
                         & "," & dtOption_Select_74 _
                         & "," & dtOption_Select_75 _
                         & "," & dtOption_Select_76 _
                         & "," & dtOption_Select_77 _
                         & "," & dtOption_Select_78 _
                         & "," & dtOption_Select_79 _
                         & "," & dtOption_Select_80 _
                         & "," & dtOption_Select_81 _
                         & "," & dtOption_Select_82 _
                         & "," & dtOption_Select_83 _
                         & "," & dtOption_Select_84 _
                         & "," & dtOption_Select_85 _
                         & "," & dtOption_Select_86 _
                         & "," & dtOption_Select_87 _
                         & "," & dtOption_Select_88 _
                         & "," & dtOption_Select_89 _
                         & "," & dtOption_Select_90 _
                         & "," & dtOption_Select_91 _
                         & "," & dtOption_Select_92 _
                         & "," & dtOption_Select_93 _
                         & "," & dtOption_Select_94 _
                         & "," & dtOption_Select_95 _
                         & "," & dtOption_Select_96 _
                         & "," & dtOption_Select_97 _
                         & "," & dtOption_Select_98 _
                         & "," & dtOption_Select_99 _
                         & ">"
        dcLog_Data = "Reg_60-99 "
        Call Friend_Module_Log_Sub_Debugi_Data()

        '--------------------------------------------------
        ' start
        '--------------------------------------------------
        dcLog_Data_Sub = "dcProgram_User_Name : " & dcProgram_User_Name
        ' From here each setting is one log line whose detail carries the variable name and its
        ' value after a colon, each under its own short label.
        dcLog_Data = "User *"
        Call Friend_Module_Log_Sub_Debugi_Data()

        dcLog_Data_Sub = "dcProgram_Host_Name : " & dcProgram_Host_Name
        dcLog_Data = "Host *"
        Call Friend_Module_Log_Sub_Debugi_Data()

        dcLog_Data_Sub = "dcProgram_Proc_File_Dir : " & dcProgram_Proc_File_Dir
        dcLog_Data = "File P*"
        Call Friend_Module_Log_Sub_Debugi_Data()

        dcLog_Data_Sub = "dcProgram_Image_File_Dir : " & dcProgram_Image_File_Dir
        dcLog_Data = "File I*"
        Call Friend_Module_Log_Sub_Debugi_Data()

        dcLog_Data_Sub = "dcProgram_Temp_File_Dir : " & dcProgram_Temp_File_Dir
        dcLog_Data = "File T*"
        Call Friend_Module_Log_Sub_Debugi_Data()

        dcLog_Data_Sub = "dcProgram_Proc_File_Name : " & dcProgram_Proc_File_Name
        dcLog_Data = "File L*"
        Call Friend_Module_Log_Sub_Debugi_Data()

        ' The detail names dcProgram_Protect_Index_Test_Max_Entry, but the value written is
        ' dtIndex_Mast_Max_Entry, the same count that bounds the index loop below.
        dcLog_Data_Sub = "dcProgram_Protect_Index_Test_Max_Entry : " & dtIndex_Mast_Max_Entry
        dcLog_Data = "Prot I*"
        Call Friend_Module_Log_Sub_Debugi_Data()

        ' Four lines follow for the maximized and the maximum window height and width.
        dcLog_Data_Sub = "dcWindows_Maximized_Height : " & dcWindows_Maximized_Height
        dcLog_Data = "Win MH*"
        Call Friend_Module_Log_Sub_Debugi_Data()

        dcLog_Data_Sub = "ddcWindows_Maximized_Width : " & dcWindows_Maximized_Width
        dcLog_Data = "Win MW*"
        Call Friend_Module_Log_Sub_Debugi_Data()

        dcLog_Data_Sub = "ddcWindows_Max_Height : " & dcWindows_Max_Height
        dcLog_Data = "Win PH*"
        Call Friend_Module_Log_Sub_Debugi_Data()

        dcLog_Data_Sub = "dcWindows_Max_Width : " & dcWindows_Max_Width
        dcLog_Data = "Win PW"
        Call Friend_Module_Log_Sub_Debugi_Data()

        '--------------------------------------------------
        ' Index-Entry Output
        '--------------------------------------------------
        Call Friend_Module_Log_Sub_Rireki_Data_Output()

        ' The index dump is framed by START and ENDED marker lines, and
        ' Friend_Module_Log_Sub_Rireki_Data_Output is called just before the first marker and
        ' again just after the last.
        dcLog_Data = "Index-Entry "
        dcLog_Data_Sub = "START ***********************************************************"
        Call Friend_Module_Log_Sub_Debugi_Data()

        ' The loop walks dtIndex from 1 up to and including the count, so slot 0 is never logged;
        ' when the count is 0 or negative the body is skipped and only the two marker lines
        ' appear.
        P_Result = dtIndex_Mast_Max_Entry
        ' dcLog_Index_Entry is not declared in this sub, so the counter is shared state and is
        ' left one past the last entry on return, e.g. 6 after five entries, or 1 when there are
        ' none.
        dcLog_Index_Entry = 1
        Do While dcLog_Index_Entry <= P_Result

            ' Each entry yields six log lines, all labelled with the entry's own Entry field
            ' rather than the loop position, e.g. "Ix-Entry (3)" for an entry whose Entry is 3;
            ' this first line holds position, width, mode and status fields.
            dcLog_Data = "Ix-Entry (" & dtIndex(dcLog_Index_Entry).Entry & ")"
            dcLog_Data_Sub = "Top (" & dtIndex(dcLog_Index_Entry).Top & ")" _
                           & " Left (" & dtIndex(dcLog_Index_Entry).Left & ")" _
                           & " B-Width (" & dtIndex(dcLog_Index_Entry).Button_Width & ")" _
                           & " Width (" & dtIndex(dcLog_Index_Entry).Width & ")" _
                           & " Mode (" & dtIndex(dcLog_Index_Entry).Mode & ")" _
                           & " Check (" & dtIndex(dcLog_Index_Entry).Check & ")" _
                           & " Ix-Type (" & dtIndex(dcLog_Index_Entry).Index_Type & ")" _
                           & " Status (" & dtIndex(dcLog_Index_Entry).Status & ")" _
                           & " ID (" & dtIndex(dcLog_Index_Entry).ID & ")" _
                           & " T-Count (" & dtIndex(dcLog_Index_Entry).Text_Count & ")" _
                           & " Li-Mode (" & dtIndex(dcLog_Index_Entry).Line_Mode & ")"

            Call Friend_Module_Log_Sub_Debugi_Data()

            ' Second line: file name and extension, size, access date, image id and number, and
            ' the Comment_Line and Fuka_Line values.
            dcLog_Data = "Ix-Entry (" & dtIndex(dcLog_Index_Entry).Entry & ")"
            dcLog_Data_Sub = "F-Name (" & dtIndex(dcLog_Index_Entry).File_Name & ")" _
                           & " F-Kaku (" & dtIndex(dcLog_Index_Entry).File_Kaku & ")" _
                           & " Size (" & dtIndex(dcLog_Index_Entry).Size & ")" _
                           & " UP_Date (" & dtIndex(dcLog_Index_Entry).Access_Date & ")" _
                           & " Im-ID (" & dtIndex(dcLog_Index_Entry).Image_ID & ")" _
                           & " Im-Number (" & dtIndex(dcLog_Index_Entry).Image_Number & ")" _
                           & " Line-Com (" & dtIndex(dcLog_Index_Entry).Comment_Line & ")" _
                           & " Line-Fuka (" & dtIndex(dcLog_Index_Entry).Fuka_Line & ")"
            Call Friend_Module_Log_Sub_Debugi_Data()

            dcLog_Data = "Ix-Entry (" & dtIndex(dcLog_Index_Entry).Entry & ")"
            ' Third line: the colour mode with its B and F numbers.
            dcLog_Data_Sub = "Color_Mode (" & dtIndex(dcLog_Index_Entry).Color_Mode & ")" _
                           & " B_No (" & dtIndex(dcLog_Index_Entry).Color_B_No & ")" _
                           & " F_No (" & dtIndex(dcLog_Index_Entry).Color_F_No & ")" _
                           & " "
            Call Friend_Module_Log_Sub_Debugi_Data()

            dcLog_Data = "Ix-Entry (" & dtIndex(dcLog_Index_Entry).Entry & ")"
            ' The path is enclosed in square brackets, so leading or trailing spaces in it stay
            ' visible in the log.
            dcLog_Data_Sub = "Path [" & dtIndex(dcLog_Index_Entry).Path & "])" _
                           & " "
            Call Friend_Module_Log_Sub_Debugi_Data()

            dcLog_Data = "Ix-Entry (" & dtIndex(dcLog_Index_Entry).Entry & ")"
            ' The directory is logged with the file name, so the file name appears twice for each
            ' entry.
            dcLog_Data_Sub = "Dir  [" & dtIndex(dcLog_Index_Entry).Dir & "]" _
                           & " F-Name [" & dtIndex(dcLog_Index_Entry).File_Name & "]" _
                           & " "
            Call Friend_Module_Log_Sub_Debugi_Data()

            dcLog_Data = "Ix-Entry (" & dtIndex(dcLog_Index_Entry).Entry & ")"
            ' Sixth and last line per entry: the entry's Name in square brackets.
            dcLog_Data_Sub = "Name [" & dtIndex(dcLog_Index_Entry).Name & "] " _
                           & " "
            Call Friend_Module_Log_Sub_Debugi_Data()
            ' Advancing the counter only after all six lines keeps every line of an entry on the
            ' same slot; without it the loop would never end.
            dcLog_Index_Entry = dcLog_Index_Entry + 1
        Loop

        dcLog_Data = "Index-Entry "
        dcLog_Data_Sub = "ENDED ***********************************************************"
        Call Friend_Module_Log_Sub_Debugi_Data()
        ' Closes the dump with the same call made before the START marker.
        Call Friend_Module_Log_Sub_Rireki_Data_Output()

    End Sub

    '*******************************************************************************
    '   ﾃﾞｰﾀ項目   : パラメータの読み込み
    '*******************************************************************************
    Private Sub Friend_Module_Debag_Param_Read()
        Dim P_Paramater() As Char
        Dim P_Dirctory As String

        Dim P_File As String
        Dim P_SR As StreamReader
        Dim P_Data As String
        '***************************************************
        ' data set
        '***************************************************
        P_Paramater = ","
        ' Both values are reset to 0 before any check, so they are zero on return even when the
        ' folder or file is missing.
        dtIndex_Entry = 0
        dtParam_Make_Mode = 0

        ' The parameter file is looked up only in the process folder.
        P_Dirctory = dcProgram_Proc_File_Dir

        '***************************************************
        ' Target Directory Check
        '***************************************************
        If Directory.Exists(P_Dirctory) Then

            ' Folder and file name are joined with no separator added, so dcProgram_Proc_File_Dir
            ' must already end in one for the file to be found.
            P_File = dcProgram_Proc_File_Dir & dcProgram_Debag_File_Name

            ' A missing folder or file ends the routine quietly, with nothing logged.
            If My.Computer.FileSystem.FileExists(P_File) Then
                '***************************************************
                ' file read
                '***************************************************
                P_SR = New StreamReader(P_File, System.Text.Encoding.Default)
                ' Peek returns -1 at the end of the stream, so the loop stops after the last line;
                ' an empty file logs nothing.
                Do While P_SR.Peek() >= 0
                    P_Data = P_SR.ReadLine()
                    ' Each raw line goes to the log unchanged under the label "List P"; nothing is
                    ' split or stored in program state.
                    dcLog_Data = "List P"
                    dcLog_Data_Sub = P_Data
                    Call Friend_Module_Log_Sub_Debugi_Data()
                Loop
                '***************************************************
                ' file close
                '***************************************************
                P_SR.Close()
            End If 'My.Computer.FileSystem.FileExists(P_File)
        End If 'Directory.Exists(P_dirctory

    End Sub

End Module
