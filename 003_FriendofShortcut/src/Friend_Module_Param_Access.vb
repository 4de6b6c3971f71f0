' Saves and loads index parameter records as a keyed text file, handling one list at a time:
' "Mast" or "Windows", as chosen by dcProgram_Index_Proc_Mode. Friend_Module_Master_Param_Copy
' moves the current file to a "_bk" copy and deletes it. That lets the append-mode writer in
' Friend_Module_Master_Param_Save start a fresh file, so Copy must run before Save. Save stages
' the chosen list in dtIndex_Save and writes each record as fixed-width key lines between start
' and end markers, resolving colors through the shared dtIndex_Color table.
' Friend_Module_MAster_Param_Read parses those lines back into dtIndex_Save, registers colors
' again, sets heights through Friend_Module_MAster_Param_Read_Sub, then copies the result into
' dtIndex_Mast or dtIndex_Windows. All state passes through shared variables rather than
' parameters, and dtIndex_Entry also serves as the loop counter.
Imports System.Text
Imports System.IO

Module Friend_Module_Param_Access
    'Index Parameter ファイルアクセス処理 **************************************************************
    Public Sub Friend_Module_Master_Param_Copy()
        'Index Parameter Masterの番号チェックとmasterファイルコピー処理
        '2019.10.21 dsIndex_Initのデータ数が増えないことを確認　旧のMastがあったときの現象　元に戻す　削除
        Select Case dcProgram_Index_Proc_Mode
            ' A mode other than "Mast" or "Windows" matches neither case, so the previous
            ' dcProgram_Proc_File_Name is used unchanged.
            Case "Mast"    'Masterの処理
                dcProgram_Proc_File_Name = dcProgram_Mast_File_Name
            Case "Windows" 'Windows_Listの処理
                dcProgram_Proc_File_Name = dcProgram_Wind_File_Name
        End Select

        ' Paths are built by plain concatenation, so dcProgram_Proc_File_Dir must already end with
        ' a path separator.
        If IO.Directory.Exists(dcProgram_Proc_File_Dir) = True Then 'Directory存在の照会
            If My.Computer.FileSystem.FileExists(dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name) = True Then 'ファイル存在チェック
                ' The earlier backup is discarded, so only one generation of backup is kept.
                If System.IO.File.Exists(dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name & "_bk") = True Then  'File存在の照会
                    ' ファイルがある場合は削除
                    My.Computer.FileSystem.DeleteFile(dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name & "_bk")
                End If
                My.Computer.FileSystem.CopyFile(dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name, dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name & "_bk", True) 'master-fileをMaster-file_bkにコピー
                ' Deleting the original is what lets the later append-mode save produce a file
                ' holding only the new records; if Save runs without this step, its blocks follow
                ' the old file's contents, "*END" line included.
                My.Computer.FileSystem.DeleteFile(dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name) 'master-fileがMasterをの場合は削除
            End If
        Else
            ' A missing directory means there is nothing to back up; creating it lets the
            ' following save open its file.
            My.Computer.FileSystem.CreateDirectory(dcProgram_Proc_File_Dir) 'Directoryがない場合はDirectory作成
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the current mode's list from its file. Each line is split at a fixed column: the
    ''' first 20 characters are the key (key text plus comma) and everything from column 21 on is
    ''' the value. Value lines write into the slot that dtIndex_Entry points at.
    ''' </summary>
    Public Sub Friend_Module_MAster_Param_Read()
        'Index Parameterファイル読込処理
        'dcProgram_Proc_File_Nameファイルに保存されているパラメータをdtIndex_Saveに読込する.　ファイル一件 =1セット
        '2019.10.21 dsIndex_Initのデータ数が増えないことを確認　旧のMastがあったときの現象　元に戻す　削除 
        Dim lpOption_Length As Integer
        Dim dcWork_Option_Char As String
        Dim dcWork_Load_Data As String
        Dim dcWork_Data As String
        Dim dcComma As String = ","
        Dim Option_Comma_Char() As Char = dcComma.ToCharArray
        Dim Fuka_Out As String


        ' Choosing the mode sets the file, the capacity limit and a zero count for the target list
        ' up front, so a missing directory or file leaves that list empty.
        Select Case dcProgram_Index_Proc_Mode  '処理対象をで判定
            Case "Mast"    'Masterの処理
                dcProgram_Proc_File_Name = dcProgram_Mast_File_Name
                dtIndex_Save_Max_Entry = dtIndex_Mast_Max_Entry
                dtIndex_Mast_Last_Entry = 0
            Case "Windows" 'Windows_Listの処理
                dcProgram_Proc_File_Name = dcProgram_Wind_File_Name
                dtIndex_Save_Max_Entry = dtWindows_File_Max_Entry
                dtIndex_Windows_Last_Entry = 0
        End Select

        ' dtIndex_Entry is the 0-based slot being filled; dtIndex_Save_Last_Entry counts the
        ' records completed so far.
        dtIndex_Entry = 0
        dtIndex_Save_Last_Entry = 0
        ' Fuka_Out "N" means records are still accepted. Once it becomes "O", every remaining line
        ' is skipped, end markers included, so the count stops growing.
        Fuka_Out = "N"
        If IO.Directory.Exists(dcProgram_Proc_File_Dir) = True Then 'Directory存在の照会
            Dim T_Path_Sht As String
            T_Path_Sht = dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name
            If My.Computer.FileSystem.FileExists(T_Path_Sht) = True Then 'ファイル存在チェック
                ' Encoding.Default is also used by the writer in Friend_Module_Master_Param_Save;
                ' changing one side alone would misread non-ASCII text.
                Dim irow As StreamReader = New StreamReader(T_Path_Sht, System.Text.Encoding.Default) 'コードは指定できる。不要なら削除
                Try
                    ' Reading runs to end of file; the "*END" line written by Save matches no key,
                    ' falls into Case Else, and ends nothing.
                    While irow.Peek() <> -1
                        dcWork_Load_Data = irow.ReadLine() ' 一行ずつ読み込む
                        '2018/11/14 追加点
                        If Len(dcWork_Load_Data) > 20 Then 'Shtカラム使うータセット
                            lpOption_Length = Len(dcWork_Load_Data) - 20
                            dcWork_Data = Mid(dcWork_Load_Data, 21, lpOption_Length)
                        Else
                            dcWork_Data = ""
                        End If

                        If Fuka_Out = "N" Then
                            ' The key comparison is exact, padding spaces before the comma
                            ' included, so keys must keep the same widths that Save writes.
                            dcWork_Option_Char = Microsoft.VisualBasic.Left(dcWork_Load_Data, 20)
                            Select Case dcWork_Option_Char
                                Case "dsIndex_Param_Start,"

                                    '-- 次データの登録 最大値=マスターの要素数をセット
                                    '2019.10.21 dsIndex_Initのデータ数が増えないことを確認 head+dcIndex_Max_Raw= Index保存Max数
                                    If dtIndex_Entry > dtIndex_Save_Max_Entry Then  'Optionの和=Indexのmax数
                                        Fuka_Out = "O"
                                    Else
                                        ' Each record starts as a copy of the dtIndex_Init
                                        ' template, so fields absent from the file keep template
                                        ' values. Entry is renumbered 1-based from the slot index
                                        ' and the number written after the start key is ignored,
                                        ' so records left out on save close up on reload.
                                        dtIndex_Save(dtIndex_Entry) = dtIndex_Init 'Masterデータをセット
                                        dtIndex_Save(dtIndex_Entry).Entry = dtIndex_Entry + 1

                                        '2020.06.17
                                        dtIndex_Color_Copy.Color_Mode = "N"
                                        dtIndex_Color_Copy.Color_B_No = 0
                                        dtIndex_Color_Copy.Color_B_Name = ""
                                        dtIndex_Color_Copy.Color_B_R_No = 0
                                        dtIndex_Color_Copy.Color_B_G_No = 0
                                        dtIndex_Color_Copy.Color_B_B_No = 0
                                        dtIndex_Color_Copy.Color_B_A_No = 0
                                        dtIndex_Color_Copy.Color_F_No = 0
                                        dtIndex_Color_Copy.Color_F_Name = ""
                                        dtIndex_Color_Copy.Color_F_R_No = 0
                                        dtIndex_Color_Copy.Color_F_G_No = 0
                                        dtIndex_Color_Copy.Color_F_B_No = 0
                                        dtIndex_Color_Copy.Color_F_A_No = 0

                                    End If
                                Case "dsIndex_P_B_Width  ,"
                                    ' CShort throws on a non-numeric or out-of-range value;
                                    ' Finally still disposes the reader, but the exception leaves
                                    ' before any list is copied. Width is the button width plus
                                    ' 24, so 100 gives 124.
                                    dtIndex_Save(dtIndex_Entry).Button_Width = CShort(dcWork_Data)  'データセット
                                    dtIndex_Save(dtIndex_Entry).Width = dtIndex_Save(dtIndex_Entry).Button_Width + 24 'データセット
                                Case "dsIndex_P_I_Anchor ,"
                                    dtIndex_Save(dtIndex_Entry).Anchor = dcWork_Data
                                Case "dsIndex_P_I_Status ,"
                                    dtIndex_Save(dtIndex_Entry).Status = dcWork_Data
                                Case "dsIndex_P_I_Type   ,"
                                    dtIndex_Save(dtIndex_Entry).Index_Type = dcWork_Data  'データセット

                                    ' Height depends on Status, so the Status line must precede
                                    ' the Type line, as Save writes them. The record reaches
                                    ' Friend_Module_MAster_Param_Read_Sub through the shared
                                    ' dtIndex_Param and is copied back afterwards.
                                    dtIndex_Param = dtIndex_Save(dtIndex_Entry)
                                    Call Friend_Module_MAster_Param_Read_Sub() '外部使用アクセスサブルーチン
                                    dtIndex_Save(dtIndex_Entry) = dtIndex_Param

                                Case "dsIndex_P_I_ID     ,"
                                    dtIndex_Save(dtIndex_Entry).ID = dcWork_Data
                                Case "dsIndex_P_I_L_Mode ,"
                                    dtIndex_Save(dtIndex_Entry).Line_Mode = dcWork_Data
                                Case "dsIndex_P_I_Path   ,"
                                    dtIndex_Save(dtIndex_Entry).Path = dcWork_Data
                                Case "dsIndex_P_I_Dir    ,"
                                    dtIndex_Save(dtIndex_Entry).Dir = dcWork_Data
                                Case "dsIndex_P_I_Name   ,"
                                    dtIndex_Save(dtIndex_Entry).Name = dcWork_Data
                                Case "dsIndex_P_F_Name   ,"
                                    dtIndex_Save(dtIndex_Entry).File_Name = dcWork_Data
                                Case "dsIndex_P_F_Kaku   ,"
                                    dtIndex_Save(dtIndex_Entry).File_Kaku = dcWork_Data
                                Case "dsIndex_P_F_Size   ,"
                                    dtIndex_Save(dtIndex_Entry).Size = dcWork_Data
                                Case "dsIndex_P_U_Date   ,"
                                    dtIndex_Save(dtIndex_Entry).Access_Date = dcWork_Data
                                Case "dsIndex_P_W_Date   ,"
                                    dtIndex_Save(dtIndex_Entry).Write_Date = dcWork_Data
                                Case "dsIndex_P_Comm_Line,"
                                    dtIndex_Save(dtIndex_Entry).Comment_Line = dcWork_Data
                                Case "dsIndex_P_Fuka_Line,"
                                    dtIndex_Save(dtIndex_Entry).Fuka_Line = dcWork_Data
                                Case "dsIndex_P_M_ID     ,"
                                    dtIndex_Save(dtIndex_Entry).Image_ID = dcWork_Data
                                Case "dsIndex_P_M_Num    ,"
                                    dtIndex_Save(dtIndex_Entry).Image_Number = dcWork_Data

                                Case "dsIndex_P_C_Mode   ,"
                                    ' Color lines fill the staging buffer rather than the record;
                                    ' they become color table entries only when the end marker
                                    ' arrives.
                                    dtIndex_Color_Copy.Color_Mode = dcWork_Data

                                Case "dsIndex_P_C_B_No   ,"
                                    dtIndex_Color_Copy.Color_B_No = dcWork_Data

                                Case "dsIndex_P_C_B_Name ,"
                                    dtIndex_Color_Copy.Color_B_Name = dcWork_Data

                                Case "dsIndex_P_C_B_R_No ,"
                                    dtIndex_Color_Copy.Color_B_R_No = dcWork_Data

                                Case "dsIndex_P_C_B_G_No ,"
                                    dtIndex_Color_Copy.Color_B_G_No = dcWork_Data

                                Case "dsIndex_P_C_B_B_No ,"
                                    dtIndex_Color_Copy.Color_B_B_No = dcWork_Data

                                Case "dsIndex_P_C_B_A_No ,"
                                    dtIndex_Color_Copy.Color_B_A_No = dcWork_Data

                                Case "dsIndex_P_C_F_No   ,"
                                    dtIndex_Color_Copy.Color_F_No = dcWork_Data

                                Case "dsIndex_P_C_F_Name ,"
                                    dtIndex_Color_Copy.Color_F_Name = dcWork_Data

                                Case "dsIndex_P_C_F_R_No ,"
                                    dtIndex_Color_Copy.Color_F_R_No = dcWork_Data

                                Case "dsIndex_P_C_F_G_No ,"
                                    dtIndex_Color_Copy.Color_F_G_No = dcWork_Data

                                Case "dsIndex_P_C_F_B_No ,"
                                    dtIndex_Color_Copy.Color_F_B_No = dcWork_Data

                                Case "dsIndex_P_C_F_A_No ,"
                                    dtIndex_Color_Copy.Color_F_A_No = dcWork_Data
                                Case "dsIndex_Param_Ended,"
                                    ' Color_Mode "N" means the record has no colors. Any other
                                    ' staged mode triggers registration and is normalized to "S".
                                    If dtIndex_Color_Copy.Color_Mode = "N" Then

                                    Else
                                        '2020.06.17
                                        '2020.06.29 最大数の追加
                                        dtIndex_Color_Copy.Color_Mode = "S"
                                        ' Background and foreground are appended to dtIndex_Color
                                        ' separately, each only while the table has room and the
                                        ' staged number is positive. The number read from the file
                                        ' is not reused: with dtIndex_Color_Use_Entry at 4, the
                                        ' background becomes number 5 in slot 4 and the foreground
                                        ' number 6 in slot 5, and the record points at those.
                                        If dtIndex_Color_Use_Entry < dtIndex_Color_Max_Entry Then
                                            If dtIndex_Color_Copy.Color_B_No > 0 Then
                                                dtIndex_Color_Use_Entry = dtIndex_Color_Use_Entry + 1
                                                ' Color_No is the slot index plus one, so the
                                                ' 1-based numbers kept in records can be turned back
                                                ' into slots by subtracting one, as Save does.
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_No = dtIndex_Color_Use_Entry
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_Name = dtIndex_Color_Copy.Color_B_Name
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_R_No = dtIndex_Color_Copy.Color_B_R_No
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_G_No = dtIndex_Color_Copy.Color_B_G_No
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_B_No = dtIndex_Color_Copy.Color_B_B_No
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_A_No = dtIndex_Color_Copy.Color_B_A_No

                                                dtIndex_Save(dtIndex_Entry).Color_Mode = "S"
                                                dtIndex_Save(dtIndex_Entry).Color_B_No = dtIndex_Color_Use_Entry
                                            End If
                                        End If
                                        ' The room check is repeated because the background may
                                        ' have just taken the last slot; then the foreground is
                                        ' dropped and the record's Color_F_No keeps its template
                                        ' value.
                                        If dtIndex_Color_Use_Entry < dtIndex_Color_Max_Entry Then
                                            If dtIndex_Color_Copy.Color_F_No > 0 Then
                                                dtIndex_Color_Use_Entry = dtIndex_Color_Use_Entry + 1
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_No = dtIndex_Color_Use_Entry
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_Name = dtIndex_Color_Copy.Color_F_Name
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_R_No = dtIndex_Color_Copy.Color_F_R_No
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_G_No = dtIndex_Color_Copy.Color_F_G_No
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_B_No = dtIndex_Color_Copy.Color_F_B_No
                                                dtIndex_Color(dtIndex_Color_Use_Entry - 1).Color_A_No = dtIndex_Color_Copy.Color_F_A_No

                                                dtIndex_Save(dtIndex_Entry).Color_Mode = "S"
                                                dtIndex_Save(dtIndex_Entry).Color_F_No = dtIndex_Color_Use_Entry
                                            End If
                                        End If

                                        ' The staging buffer is cleared after registration so the
                                        ' next record starts with no colors.
                                        dtIndex_Color_Copy.Color_Mode = "N"
                                        dtIndex_Color_Copy.Color_B_No = 0
                                        dtIndex_Color_Copy.Color_B_Name = ""
                                        dtIndex_Color_Copy.Color_B_R_No = 0
                                        dtIndex_Color_Copy.Color_B_G_No = 0
                                        dtIndex_Color_Copy.Color_B_B_No = 0
                                        dtIndex_Color_Copy.Color_B_A_No = 0
                                        dtIndex_Color_Copy.Color_F_No = 0
                                        dtIndex_Color_Copy.Color_F_Name = ""
                                        dtIndex_Color_Copy.Color_F_R_No = 0
                                        dtIndex_Color_Copy.Color_F_G_No = 0
                                        dtIndex_Color_Copy.Color_F_B_No = 0
                                        dtIndex_Color_Copy.Color_F_A_No = 0
                                    End If
                                    ' A record is counted only at its end marker, so a trailing
                                    ' block without "dsIndex_Param_Ended," is filled into its slot
                                    ' but not counted.
                                    dtIndex_Entry = dtIndex_Entry + 1
                                    dtIndex_Save_Last_Entry = dtIndex_Entry
                                Case Else

                            End Select
                        End If ' Fuka チェック
                    End While
                Finally
                    ' Disposal sits in Finally so the file is released even when a value
                    ' conversion throws.
                    irow.Dispose()
                End Try

                ' The staged records are copied into the mode's own list. The For loop uses the
                ' shared dtIndex_Entry as its counter, so afterwards it holds
                ' dtIndex_Save_Last_Entry + 1.
                Select Case dcProgram_Index_Proc_Mode
                    Case "Mast"
                        For dtIndex_Entry = 1 To dtIndex_Save_Last_Entry
                            dtIndex_Mast(dtIndex_Entry - 1) = dtIndex_Save(dtIndex_Entry - 1)
                        Next
                        dtIndex_Mast_Last_Entry = dtIndex_Save_Last_Entry 'headと保存数要素の追加
                    Case "Windows"
                        For dtIndex_Entry = 1 To dtIndex_Save_Last_Entry
                            dtIndex_Windows(dtIndex_Entry - 1) = dtIndex_Save(dtIndex_Entry - 1)
                        Next
                        dtIndex_Windows_Last_Entry = dtIndex_Save_Last_Entry
                End Select


            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets dtIndex_Param.Height from its Index_Type and the shared setting dtOption_Select_25;
    ''' Status "N" and "Z" leave Height untouched. Types S, M, L and X use dtOption_Select_81 to 84
    ''' for setting 0, 85 to 88 for setting 1, and 89 to 92 for setting 2.
    ''' </summary>
    Public Sub Friend_Module_MAster_Param_Read_Sub()
        Select Case dtIndex_Param.Status
            Case "N"
            Case "Z"

            Case Else
                Select Case dtIndex_Param.Index_Type
                    Case "S"
                        Select Case dtOption_Select_25
                            Case 0
                                dtIndex_Param.Height = dtOption_Select_81
                            Case 1
                                dtIndex_Param.Height = dtOption_Select_85
                            Case 2
                                dtIndex_Param.Height = dtOption_Select_89
                            ' An out-of-range setting is reset to 0 on the shared variable itself,
                            ' so the correction stays for later records and other callers.
                            Case Else
                                dtOption_Select_25 = 0
                                dtIndex_Param.Height = dtOption_Select_81
                        End Select
                    Case "M"
                        Select Case dtOption_Select_25
                            Case 0
                                dtIndex_Param.Height = dtOption_Select_82
                            Case 1
                                dtIndex_Param.Height = dtOption_Select_86
                            Case 2
                                dtIndex_Param.Height = dtOption_Select_90
                            Case Else
                                dtOption_Select_25 = 0
                                dtIndex_Param.Height = dtOption_Select_82
                        End Select
                    Case "L"
                        Select Case dtOption_Select_25
                            Case 0
                                dtIndex_Param.Height = dtOption_Select_83
                            Case 1
                                dtIndex_Param.Height = dtOption_Select_87
                            Case 2
                                dtIndex_Param.Height = dtOption_Select_91
                            Case Else
                                dtOption_Select_25 = 0
                                dtIndex_Param.Height = dtOption_Select_83
                        End Select
                    Case "X"
                        Select Case dtOption_Select_25
                            Case 0
                                dtIndex_Param.Height = dtOption_Select_84
                            Case 1
                                dtIndex_Param.Height = dtOption_Select_88
                            Case 2
                                dtIndex_Param.Height = dtOption_Select_92
                            Case Else
                                dtOption_Select_25 = 0
                                dtIndex_Param.Height = dtOption_Select_84
                        End Select
                    ' An unknown or empty Index_Type is rewritten to "S" and sized as "S", and the
                    ' rewritten type is what a later save writes.
                    Case Else
                        dtIndex_Param.Index_Type = "S"
                        Select Case dtOption_Select_25
                            Case 0
                                dtIndex_Param.Height = dtOption_Select_81
                            Case 1
                                dtIndex_Param.Height = dtOption_Select_85
                            Case 2
                                dtIndex_Param.Height = dtOption_Select_89
                            Case Else
                                dtOption_Select_25 = 0
                                dtIndex_Param.Height = dtOption_Select_81
                        End Select
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Writes the current mode's list to its file. The file is opened in append mode, so this must
    ''' follow Friend_Module_Master_Param_Copy; otherwise the new blocks follow the old ones and a
    ''' later read loads both sets, up to the capacity limit.
    ''' </summary>
    Public Sub Friend_Module_Master_Param_Save()
        'Index ParameterのファイルセーブData
        Dim dcWork_Save_Data1 As String
        Dim dcComma As String = ","
        Dim Option_Comma_Char() As Char = dcComma.ToCharArray

        Select Case dcProgram_Index_Proc_Mode  '処理対象をで判定
            Case "Mast"
                dcProgram_Proc_File_Name = dcProgram_Mast_File_Name
                ' The list is staged into dtIndex_Save first, replacing whatever a previous read
                ' left there; the shared dtIndex_Entry is the loop counter here too.
                For dtIndex_Entry = 1 To dtIndex_Mast_Last_Entry
                    dtIndex_Save(dtIndex_Entry - 1) = dtIndex_Mast(dtIndex_Entry - 1)
                Next
                dtIndex_Save_Last_Entry = dtIndex_Mast_Last_Entry 'Head更新のため追加
            Case "Windows"
                dcProgram_Proc_File_Name = dcProgram_Wind_File_Name
                For dtIndex_Entry = 1 To dtIndex_Windows_Last_Entry
                    dtIndex_Save(dtIndex_Entry - 1) = dtIndex_Windows(dtIndex_Entry - 1)
                Next
                dtIndex_Save_Last_Entry = dtIndex_Windows_Last_Entry
        End Select

        ' Using closes the writer even if a write fails; the encoding must match the one the
        ' reader uses.
        Using iwrow As New StreamWriter(dcProgram_Proc_File_Dir & dcProgram_Proc_File_Name, True, System.Text.Encoding.Default)
            For dtIndex_Entry = 1 To dtIndex_Save_Last_Entry
                ' Records with Status "D", "X" or "Z" are left out, so they vanish on the next
                ' read and later records are renumbered: entries 1, 2 and 3 with entry 2 marked
                ' "D" reload as 1 and 2.
                If dtIndex_Save(dtIndex_Entry - 1).Status = "D" Or dtIndex_Save(dtIndex_Entry - 1).Status = "X" Or dtIndex_Save(dtIndex_Entry - 1).Status = "Z" Then 'ステータスが"D"（削除）
                Else
                    '-------Index　Parameterデータの書き込み----------
                    dcWork_Save_Data1 = "dsIndex_Param_Start," & dtIndex_Save(dtIndex_Entry - 1).Entry
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_B_Width  ," & dtIndex_Save(dtIndex_Entry - 1).Button_Width 'ユーザーオプション
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_I_Anchor ," & dtIndex_Save(dtIndex_Entry - 1).Anchor     'オーナードローオプション
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_I_Status ," & dtIndex_Save(dtIndex_Entry - 1).Status     'オーナードローオプション
                    iwrow.WriteLine(dcWork_Save_Data1)
                    ' The Type line comes after the Status line because the reader sets Height
                    ' when it meets the type and needs the status by then.
                    dcWork_Save_Data1 = "dsIndex_P_I_Type   ," & dtIndex_Save(dtIndex_Entry - 1).Index_Type 'Index Type
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_I_ID     ," & dtIndex_Save(dtIndex_Entry - 1).ID
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_I_L_Mode ," & dtIndex_Save(dtIndex_Entry - 1).Line_Mode       'Line-mode
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_I_Path   ," & dtIndex_Save(dtIndex_Entry - 1).Path     'file名重要
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_I_Dir    ," & dtIndex_Save(dtIndex_Entry - 1).Dir      'file名重要
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_F_Name   ," & dtIndex_Save(dtIndex_Entry - 1).File_Name      'file名重要
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_F_Kaku   ," & dtIndex_Save(dtIndex_Entry - 1).File_Kaku      'file名　拡張子
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_I_Name   ," & dtIndex_Save(dtIndex_Entry - 1).Name      'Name
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_F_Size   ," & dtIndex_Save(dtIndex_Entry - 1).Size     'file size
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_U_Date   ," & dtIndex_Save(dtIndex_Entry - 1).Access_Date      'file最終更新日
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_W_Date   ," & dtIndex_Save(dtIndex_Entry - 1).Write_Date      'file最終書込日
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_Comm_Line," & dtIndex_Save(dtIndex_Entry - 1).Comment_Line      'commnet line
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_Fuka_Line," & dtIndex_Save(dtIndex_Entry - 1).Fuka_Line      '不可視行
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_M_ID     ," & dtIndex_Save(dtIndex_Entry - 1).Image_ID      'Imageline mode
                    iwrow.WriteLine(dcWork_Save_Data1)
                    dcWork_Save_Data1 = "dsIndex_P_M_Num    ," & dtIndex_Save(dtIndex_Entry - 1).Image_Number       'Image bmp number
                    iwrow.WriteLine(dcWork_Save_Data1)

                    ' Color_Mode is always written, but the color detail lines are written only
                    ' when it is not "N".
                    dcWork_Save_Data1 = "dsIndex_P_C_Mode   ," & dtIndex_Save(dtIndex_Entry - 1).Color_Mode      'color モード
                    iwrow.WriteLine(dcWork_Save_Data1)
                    If dtIndex_Save(dtIndex_Entry - 1).Color_Mode = "N" Then

                    Else
                        ' The record holds a 1-based index into dtIndex_Color; what is written is
                        ' that table entry's contents, which the reader registers as a new table
                        ' entry instead of matching it to this one.
                        If dtIndex_Save(dtIndex_Entry - 1).Color_B_No > 0 Then

                            dtIndex_Color_Entry = dtIndex_Save(dtIndex_Entry - 1).Color_B_No
                            dcWork_Save_Data1 = "dsIndex_P_C_B_No   ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_No
                            iwrow.WriteLine(dcWork_Save_Data1)
                            dcWork_Save_Data1 = "dsIndex_P_C_B_Name ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_Name
                            iwrow.WriteLine(dcWork_Save_Data1)
                            dcWork_Save_Data1 = "dsIndex_P_C_B_R_No ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_R_No
                            iwrow.WriteLine(dcWork_Save_Data1)
                            dcWork_Save_Data1 = "dsIndex_P_C_B_G_No ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_G_No
                            iwrow.WriteLine(dcWork_Save_Data1)
                            dcWork_Save_Data1 = "dsIndex_P_C_B_B_No ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_B_No
                            iwrow.WriteLine(dcWork_Save_Data1)
                            dcWork_Save_Data1 = "dsIndex_P_C_B_A_No ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_A_No
                            iwrow.WriteLine(dcWork_Save_Data1)

                        End If
                        ' The foreground follows the same lookup as the background, through its
                        ' own 1-based index.
                        If dtIndex_Save(dtIndex_Entry - 1).Color_F_No > 0 Then
                            dtIndex_Color_Entry = dtIndex_Save(dtIndex_Entry - 1).Color_F_No
                            dcWork_Save_Data1 = "dsIndex_P_C_F_No   ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_No
                            iwrow.WriteLine(dcWork_Save_Data1)
                            dcWork_Save_Data1 = "dsIndex_P_C_F_Name ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_Name
                            iwrow.WriteLine(dcWork_Save_Data1)
                            dcWork_Save_Data1 = "dsIndex_P_C_F_R_No ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_R_No
                            iwrow.WriteLine(dcWork_Save_Data1)
                            dcWork_Save_Data1 = "dsIndex_P_C_F_G_No ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_G_No
                            iwrow.WriteLine(dcWork_Save_Data1)
                            dcWork_Save_Data1 = "dsIndex_P_C_F_B_No ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_B_No
                            iwrow.WriteLine(dcWork_Save_Data1)
                            dcWork_Save_Data1 = "dsIndex_P_C_F_A_No ," & dtIndex_Color(dtIndex_Color_Entry - 1).Color_A_No
                            iwrow.WriteLine(dcWork_Save_Data1)
                        End If
                    End If
                    ' The trailing asterisks lie past the first 20 characters, so the reader sees
                    ' only the key.
                    dcWork_Save_Data1 = "dsIndex_Param_Ended," & dtIndex_Save(dtIndex_Entry - 1).Entry & " *******************************************"
                    iwrow.WriteLine(dcWork_Save_Data1)
                End If

            Next

            ' The "*END" marker matches no key in the reader and is skipped there; reading stops
            ' only at end of file.
            dcWork_Save_Data1 = "*END      "
            iwrow.WriteLine(dcWork_Save_Data1)
        End Using
    End Sub
    'Index Parameter ファイルアクセス処理 **************************************************************

End Module
