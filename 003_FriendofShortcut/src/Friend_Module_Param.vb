' Refreshes the in-memory shortcut index and works out button sizes and button text. The parameter
' check walks the master index array and confirms that each active or hidden entry's folder or
' file still exists. For entries it finds, it fills in name, folder, dates, size text and icon;
' entries with any other status are reset to a blank template. The two All_Image_Check loops load
' each master or Windows entry into the shared working record dtIndex_Param, let the size check
' set its height and Text_Count, and store it back. The text routines read dtButton_Text_ORG and
' dtButton_Text_Count, fit the text into that many Shift-JIS bytes and write the result to
' dtButton_Text_Left and dtButton_Text_Right.
Imports System.IO
Imports System.Text

Module Friend_Module_Param


    'パラメータファイルからの情報よりインデックスデータを作成する
    Public Sub Friend_Module_Master_Param_Data_Check()

        Dim Save_File_dir As String

        Dim Save_File_size As Int64
        Dim Save_File_size_moji As String
        Dim Saev_File_Flag As Char

        dtParam_Check_Error = 0
        ' Entry numbers run from 1 to dtIndex_Mast_Last_Entry, and each maps to array slot number
        ' minus one. Only status A and H entries are checked against the disk. A hidden entry
        ' whose target is found again goes back to A, and an active one whose target is gone
        ' becomes H with Line_Mode P.
        For dtIndex_Entry = 1 To dtIndex_Mast_Last_Entry
            'パスは、存在確認してアイコン表示データを作成する
            Saev_File_Flag = dtIndex_Mast(dtIndex_Entry - 1).Status
            If Saev_File_Flag = "A"c Or Saev_File_Flag = "H"c Then


                ' Any ID not listed in these cases leaves the entry unchanged, even when its
                ' status is A or H.
                Select Case dtIndex_Mast(dtIndex_Entry - 1).ID

                    ' F and W entries point at folders, so Directory.Exists is the test, and
                    ' File_Name is the folder name with any extension-like suffix removed.
                    Case "F"c, "W"c
                        Save_File_dir = dtIndex_Mast(dtIndex_Entry - 1).Path
                        If Directory.Exists(Save_File_dir) = True Then
                            'パラメータデータあり
                            dtIndex_Mast(dtIndex_Entry - 1).Status = "A"
                            'Access 更新
                            dtIndex_Mast(dtIndex_Entry - 1).File_Name = Path.GetFileNameWithoutExtension(Save_File_dir)
                            ' A Name that is already set is kept; only an empty Name is filled
                            ' from the path.
                            If dtIndex_Mast(dtIndex_Entry - 1).Name = "" Then
                                dtIndex_Mast(dtIndex_Entry - 1).Name = Path.GetFileNameWithoutExtension(Save_File_dir)
                            End If
                            dtIndex_Mast(dtIndex_Entry - 1).Dir = Path.GetDirectoryName(Save_File_dir)
                            'C:\ルートは、途中でルート名を取得できないので、ルート名はヌル
                            If dtIndex_Mast(dtIndex_Entry - 1).Dir = "" Then
                                ' For a root path such as C:\, GetDirectoryName returns Nothing,
                                ' which the VB string = operator treats as equal to "", so Dir
                                ' falls back to the root itself, C:\.
                                dtIndex_Mast(dtIndex_Entry - 1).Dir = Path.GetPathRoot(Save_File_dir)
                            End If
                            dtIndex_Mast(dtIndex_Entry - 1).Access_Date = File.GetLastAccessTime(Save_File_dir)
                            dtIndex_Mast(dtIndex_Entry - 1).Write_Date = File.GetLastWriteTime(Save_File_dir)

                        Else
                            ' A missing target is kept as H rather than cleared, so any later call
                            ' of this routine checks it again.
                            dtIndex_Mast(dtIndex_Entry - 1).Status = "H"
                            dtIndex_Mast(dtIndex_Entry - 1).Line_Mode = "P"
                        End If



                    ' D, L and U entries point at files; besides the folder fields they also get
                    ' the extension in File_Kaku, a size text and an icon.
                    Case "D"c, "L"c, "U"c
                        Save_File_dir = dtIndex_Mast(dtIndex_Entry - 1).Path
                        If File.Exists(Save_File_dir) = True Then
                            dtIndex_Mast(dtIndex_Entry - 1).Status = "A"
                            ' File_Name keeps the extension here, while a Name filled in here
                            ' leaves it out.
                            dtIndex_Mast(dtIndex_Entry - 1).File_Name = Path.GetFileName(Save_File_dir)
                            If dtIndex_Mast(dtIndex_Entry - 1).Name = "" Then
                                dtIndex_Mast(dtIndex_Entry - 1).Name = Path.GetFileNameWithoutExtension(Save_File_dir)
                            End If
                            dtIndex_Mast(dtIndex_Entry - 1).File_Kaku = Path.GetExtension(Save_File_dir)
                            dtIndex_Mast(dtIndex_Entry - 1).Dir = Path.GetDirectoryName(Save_File_dir)
                            'C:\ルートは、途中でルート名を取得できないので、ルート名はヌル
                            If dtIndex_Mast(dtIndex_Entry - 1).Dir = "" Then
                                dtIndex_Mast(dtIndex_Entry - 1).Dir = Path.GetPathRoot(Save_File_dir)
                            End If
                            dtIndex_Mast(dtIndex_Entry - 1).Access_Date = File.GetLastAccessTime(Save_File_dir)
                            dtIndex_Mast(dtIndex_Entry - 1).Write_Date = File.GetLastWriteTime(Save_File_dir)
                            'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー
                            'ファイルサイズの確認
                            'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー
                            Save_File_size = FileLen(Save_File_dir)
                            ' Size text steps by 1024: 500 gives "500 B", 1536 gives 1.5 and so
                            ' "1.50 KB", and 5242880 gives "5.00 MB". There is no unit above MB,
                            ' so larger files show as thousands of MB.
                            If Save_File_size < 1024 Then
                                'Byte表示
                                Save_File_size_moji = Format(Save_File_size, "#0") + " B"
                            Else
                                If Save_File_size < (1024 * 1024) Then
                                    'KB表示
                                    Save_File_size_moji = Format((Save_File_size / 1024), "#.#0") + " KB"
                                Else
                                    'MB表示
                                    Save_File_size_moji = Format((Save_File_size / 1024 / 1024), "#.#0") + " MB"
                                End If
                            End If
                            'File_Size更新
                            dtIndex_Mast(dtIndex_Entry - 1).Size = Save_File_size_moji
                            ' Param フォルダデータのアイコン名称の取得
                            dtParg_Icon_Name = dtIndex_Mast(dtIndex_Entry - 1).File_Name
                            dtParg_Icon_Kaku = dtIndex_Mast(dtIndex_Entry - 1).File_Kaku
                            dtParg_Icon_ID = dtIndex_Mast(dtIndex_Entry - 1).ID
                            ' The program icon search takes the three dtParg_Icon inputs set just
                            ' above and reports through dtParg_Icon_Retuen. "P" means it found an
                            ' icon; otherwise the extension-based ABC search supplies the image
                            ' type and number.
                            Call Friend_Module_Prog_Icon_Search()
                            If dtParg_Icon_Retuen = "P" Then
                                'OK
                                dtIndex_Mast(dtIndex_Entry - 1).Image_ID = dtParg_Icon_Type
                                dtIndex_Mast(dtIndex_Entry - 1).Image_Number = dtParg_Icon_Number

                            Else
                                'なし
                                dtABC_Icon_Kaku = dtIndex_Mast(dtIndex_Entry - 1).File_Kaku
                                Call Friend_Module_ABC_Icon_Search()
                                dtIndex_Mast(dtIndex_Entry - 1).Image_ID = dtABC_Icon_Type
                                dtIndex_Mast(dtIndex_Entry - 1).Image_Number = dtABC_Icon_Number
                            End If


                        Else
                            dtIndex_Mast(dtIndex_Entry - 1).Status = "H"
                            dtIndex_Mast(dtIndex_Entry - 1).Line_Mode = "P"
                        End If


                    ' C is the Control Panel entry, which has no path to check, so it is always
                    ' made active with fixed names, the current time and "system" as size, then
                    ' gets its icon the same way as a file.
                    Case "C"c
                        dtIndex_Mast(dtIndex_Entry - 1).Status = "A"
                        dtIndex_Mast(dtIndex_Entry - 1).File_Name = "control.exe"
                        dtIndex_Mast(dtIndex_Entry - 1).Name = "* コントロールパネル"
                        dtIndex_Mast(dtIndex_Entry - 1).File_Kaku = ".exe"
                        dtIndex_Mast(dtIndex_Entry - 1).Path = "system"
                        dtIndex_Mast(dtIndex_Entry - 1).Access_Date = Now
                        dtIndex_Mast(dtIndex_Entry - 1).Write_Date = ""
                        dtIndex_Mast(dtIndex_Entry - 1).Size = "system"
                        ' Param フォルダデータのアイコン名称の取得
                        dtParg_Icon_Name = dtIndex_Mast(dtIndex_Entry - 1).File_Name
                        dtParg_Icon_Kaku = dtIndex_Mast(dtIndex_Entry - 1).File_Kaku
                        dtParg_Icon_ID = dtIndex_Mast(dtIndex_Entry - 1).ID
                        Call Friend_Module_Prog_Icon_Search()
                        If dtParg_Icon_Retuen = "P" Then
                            'OK
                            dtIndex_Mast(dtIndex_Entry - 1).Image_ID = dtParg_Icon_Type
                            dtIndex_Mast(dtIndex_Entry - 1).Image_Number = dtParg_Icon_Number

                        Else
                            'なし
                            dtABC_Icon_Kaku = dtIndex_Mast(dtIndex_Entry - 1).File_Kaku
                            Call Friend_Module_ABC_Icon_Search()
                            dtIndex_Mast(dtIndex_Entry - 1).Image_ID = dtABC_Icon_Type
                            dtIndex_Mast(dtIndex_Entry - 1).Image_Number = dtABC_Icon_Number
                        End If

                End Select

            Else 'D N 停止中
                ' Any other status clears the entry: the slot is overwritten with the dtIndex_Init
                ' template, and only its Anchor and its own entry number are put back.
                dtParam_Data_Anchor = dtIndex_Mast(dtIndex_Entry - 1).Anchor
                dtIndex_Mast(dtIndex_Entry - 1) = dtIndex_Init
                dtIndex_Mast(dtIndex_Entry - 1).Entry = dtIndex_Entry
                dtIndex_Mast(dtIndex_Entry - 1).Anchor = dtParam_Data_Anchor

            End If

        Next

    End Sub

    'マスターインデックスファイルの2128個のインデックスのフォームに割り付けと
    'Windowsファイルの2048個のインデックスのフォームに割り付け
    'それぞれ初期化する
    Public Sub Friend_Module_Master_Index_All_Image_Check()


        For dtIndex_Entry = 1 To dtIndex_Mast_Last_Entry
            ' The size check and width update work on the shared dtIndex_Param, so each entry is
            ' loaded into it first and stored back into its array slot afterwards.
            dtIndex_Param = dtIndex_Mast(dtIndex_Entry - 1)
            ''ボタンの大きさをチェックする
            Call Friend_Module_Master_Sub_Index_Botton_Size_Check()
            ' ボタンのテキスト幅チェック 
            If dtIndex_Param.Status = "N" Or dtIndex_Param.Status = "Z" Then
            Else
                ' Status N and Z entries only get the fixed not-in-use size from the size check;
                ' the text width update is skipped for them.
                Call Friend_Module_Master_Index_Widt_Text_Count_Update()
            End If
            dtIndex_Mast(dtIndex_Entry - 1) = dtIndex_Param
        Next

    End Sub
    Public Sub Friend_Module_Windows_Index_All_Image_Check()


        ' Same steps as the master loop, run over dtIndex_Windows up to
        ' dtIndex_Windows_Last_Entry.
        For dtIndex_Entry = 1 To dtIndex_Windows_Last_Entry
            dtIndex_Param = dtIndex_Windows(dtIndex_Entry - 1)
            ''ボタンの大きさをチェックする
            Call Friend_Module_Master_Sub_Index_Botton_Size_Check()
            ' ボタンのテキスト幅チェック 
            If dtIndex_Param.Status = "N" Or dtIndex_Param.Status = "Z" Then
            Else
                Call Friend_Module_Master_Index_Widt_Text_Count_Update()
            End If
            dtIndex_Windows(dtIndex_Entry - 1) = dtIndex_Param
        Next

    End Sub


    ' ボタンのテキストデータ　左付の作成
    Public Sub Friend_Module_Index_Sub_Button_Text_Check_Sub_Left()


        Dim dtButton_Text_Check_Count_Sub_Left As Integer
        Dim dtButton_Text_Check_Running As Integer
        Dim dtButton_Text_Check_Count_CAT As Integer


        ' All three outputs are cleared first, so text from an earlier call cannot remain in a
        ' part this call does not set.
        dtButton_Text_Left = ""
        dtButton_Text_Right = ""
        dtButton_Text_CAT = ""

        ' Length is measured in Shift-JIS bytes, so half-width characters count 1 and full-width
        ' characters count 2 against dtButton_Text_Count.
        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)

        If dtButton_Text_ORG_LenB > dtButton_Text_Count Then
            dtButton_Text_Check_Count_Sub_Left = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
            ' The mark "･･･" is three half-width characters of one Shift-JIS byte each, so the
            ' head gets Text_Count minus 3 bytes.
            dtButton_Text_Check_Count_Sub_Left = dtButton_Text_Count - 3
            ' Left ORG 文字数　からＭｆｒ３　をチェックする
            For dtButton_Text_Check_Running = dtButton_Text_ORG_Len To 1 Step -1
                ' The prefix shrinks one character at a time until it fits. Example: Text_Count 10
                ' and "ABCDEFGHIJKLMN" give a 7-byte budget and "ABCDEFG･･･". Seven full-width
                ' characters give a 3-character head of 6 bytes, 9 bytes in all. If even one
                ' character is over the budget, the loop runs out and CAT keeps that one
                ' character.
                dtButton_Text_CAT = Left(dtButton_Text_ORG, dtButton_Text_Check_Running)
                dtButton_Text_Check_Count_CAT = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                If dtButton_Text_Check_Count_Sub_Left >= dtButton_Text_Check_Count_CAT Then
                    Exit For
                End If
            Next


            dtButton_Text_Left = dtButton_Text_CAT + "･･･"


        Else
            'ボタンテキストは、ボタン幅に納まる
            dtButton_Text_Left = dtButton_Text_ORG

        End If
    End Sub


    ' ボタンのテキストデータ　左右付けの作成
    Public Sub Friend_Module_Index_Sub_Button_Text_Check_Sub_Left_Right()


        Dim dtButton_Text_Check_Count_Sub_Left As Integer
        Dim dtButton_Text_Check_Running_Left As Integer
        Dim dtButton_Text_Check_Running_Right As Integer
        Dim dtButton_Text_Check_Count_Right As Integer

        dtButton_Text_Left = ""
        dtButton_Text_Right = ""
        dtButton_Text_CAT = ""


        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)

        ' The head is built as in the left-only routine; the characters it leaves out go to
        ' dtButton_Text_Right.
        If dtButton_Text_ORG_LenB > dtButton_Text_Count Then
            dtButton_Text_Check_Count_Sub_Left = dtButton_Text_Count - 3
            ' Left ORG 文字数　からＭｆｒ３　をチェックする
            For dtButton_Text_Check_Running_Left = dtButton_Text_ORG_Len To 1 Step -1

                dtButton_Text_CAT = Left(dtButton_Text_ORG, dtButton_Text_Check_Running_Left)
                dtButton_Text_Check_Count_Right = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                If dtButton_Text_Check_Count_Sub_Left >= dtButton_Text_Check_Count_Right Then
                    Exit For
                End If
            Next


            dtButton_Text_Left = dtButton_Text_CAT + "･･･"

            ' Length of the head minus the 3 mark characters is the number of characters kept, and
            ' the rest of the text, counted in characters, becomes the tail.
            dtButton_Text_Check_Running_Left = Len(dtButton_Text_Left) - 3
            dtButton_Text_Check_Running_Right = dtButton_Text_ORG_Len - dtButton_Text_Check_Running_Left
            ' Left ORG 文字数　からＭｆｒ３　をチェックする

            dtButton_Text_Right = Right(dtButton_Text_ORG, dtButton_Text_Check_Running_Right)
            ' From here ORG_Len holds the remainder length, so the tail search below may keep all
            ' of it.
            dtButton_Text_ORG_Len = Len(dtButton_Text_Right)
            dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)
            ' If the tail alone is over Text_Count bytes, it is cut from the front, keeping the
            ' longest ending that fits, with no mark. Example: Text_Count 10 and 25 ASCII
            ' characters give head "ABCDEFG･･･" and an 18-character rest, of which the last 10 are
            ' kept, so characters 8 to 15 are not shown.
            If dtButton_Text_ORG_LenB > dtButton_Text_Count Then
                'エラー対応用：右の文字数が多い場合の対処　左に合わせる
                dtButton_Text_Check_Running_Right = dtButton_Text_Count

                For dtButton_Text_Check_Running_Left = dtButton_Text_ORG_Len To 1 Step -1
                    dtButton_Text_CAT = Right(dtButton_Text_Right, dtButton_Text_Check_Running_Left)
                    dtButton_Text_Check_Count_Right = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                    If dtButton_Text_Check_Running_Right >= dtButton_Text_Check_Count_Right Then
                        Exit For
                    End If
                Next
                dtButton_Text_Right = dtButton_Text_CAT

            End If
        Else
            ' Text that fits stays whole on the left, and the tail is empty.
            dtButton_Text_Left = dtButton_Text_ORG
            dtButton_Text_Right = ""
        End If



    End Sub

    ' ボタンのテキストデータ　左、右１行目の文字列、右２行目の文字列の作成
    ' RIGHT ファイル名の時の処理
    Public Sub Friend_Module_Index_Sub_Button_Text_Check_Sub_Left20_Right()


        Dim dtButton_Text_Check_Count_Sub_Left As Integer
        Dim dtButton_Text_Check_Running As Integer
        Dim dtButton_Text_Check_Count_Right As Integer

        dtButton_Text_Left = ""
        dtButton_Text_Right = ""
        dtButton_Text_CAT = ""


        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)

        ' This layout shows the first 20 characters, the mark, and as much of the end of the text
        ' as still fits in the byte budget.
        If dtButton_Text_ORG_LenB > dtButton_Text_Count Then
            dtButton_Text_Check_Count_Sub_Left = dtButton_Text_Count
            '前方２０文字
            dtButton_Text_Left = Left(dtButton_Text_ORG, 20) + "･･･"
            ' The tail budget is Text_Count minus the bytes of the first 20 characters plus "･･･".
            ' Example: Text_Count 30 and a 40-character ASCII name give 23 bytes here. That leaves
            ' 7, so the last 7 characters are added for 30 bytes in all. If the head alone is over
            ' Text_Count, the left-only layout is used instead. If no tail fits, none is added.
            dtButton_Text_Check_Count_Sub_Left = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Left)
            dtButton_Text_Check_Count_Sub_Left = dtButton_Text_Count - dtButton_Text_Check_Count_Sub_Left
            ' With 20 or fewer characters, the head is the whole text plus 3 bytes, which is
            ' already over Text_Count because the text itself was, so such text always takes the
            ' left-only layout.
            If dtButton_Text_Check_Count_Sub_Left < 0 Then
                Call Friend_Module_Index_Sub_Button_Text_Check_Sub_Left()
                Exit Sub
            End If

            ' Left ORG 文字数　からＭｆｒ３　をチェックする
            For dtButton_Text_Check_Running = dtButton_Text_ORG_Len To 1 Step -1
                dtButton_Text_Right = Right(dtButton_Text_ORG, dtButton_Text_Check_Running)
                dtButton_Text_Check_Count_Right = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)
                If dtButton_Text_Check_Count_Sub_Left >= dtButton_Text_Check_Count_Right Then
                    Exit For
                End If
            Next
            If dtButton_Text_Check_Count_Sub_Left < dtButton_Text_Check_Count_Right Then
                dtButton_Text_Right = ""
            End If


            ' dtButton_Text_Right still holds the tail, or "", after it is joined onto the head.
            dtButton_Text_Left = dtButton_Text_Left + dtButton_Text_Right

        Else
            'ボタンテキストは、ボタン幅に納まる
            dtButton_Text_Left = dtButton_Text_ORG

        End If
    End Sub

    ' サイズタイプからのボタンの高さと幅の作成
    Public Sub Friend_Module_Master_Sub_Index_Botton_Size_Check()

        ' メニュー数が、０個（ゼロ）の場合
        If dtIndex_Param.Status = "N" Or dtIndex_Param.Status = "Z" Then
            ' N and Z entries take the fixed sizes in dtIndex_Not_Use and leave before any height
            ' or Text_Count is worked out.
            dtIndex_Param.Height = dtIndex_Not_Use.Index_Height
            dtIndex_Param.Button_Width = dtIndex_Not_Use.Index_Button_Width
            dtIndex_Param.Width = dtIndex_Not_Use.Index_Width
            Exit Sub
        End If

        'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー
        'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー

        Call Friend_Module_Master_Index_Height_Size_Make()

        ' (G)　ボタン　and  テキスト　の高さの情報 dtIndex_Param.Index_Type のセット
        Select Case dtIndex_Param.Index_Type
            ' The stored heights are first brought back into range, then Height is taken by
            ' Index_Type and dtOption_Select_25: option 0 uses settings 81 to 84 for S, M, L, X,
            ' option 1 uses 85 to 88, option 2 uses 89 to 92. Example: type M with option 1 gives
            ' dtOption_Select_86.
            Case "S"c
                Select Case dtOption_Select_25

                    'Form_Option_90(S)
                    Case 0
                        dtIndex_Param.Height = dtOption_Select_81
                    Case 1
                        dtIndex_Param.Height = dtOption_Select_85
                    Case 2
                        dtIndex_Param.Height = dtOption_Select_89
                    Case Else
                        ' An option outside 0 to 2 is reset to 0 in the shared setting itself, so
                        ' the Text_Count choice below and every later entry also use 0.
                        dtOption_Select_25 = 0
                        dtIndex_Param.Height = dtOption_Select_81
                End Select

            Case "M"c
                Select Case dtOption_Select_25

                    'Form_Option_90(M)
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

            Case "L"c
                Select Case dtOption_Select_25
                    'Form_Option_90(L)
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

            Case "X"c
                Select Case dtOption_Select_25
                    'Form_Option_90(X)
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

            Case Else
                ' An unknown Index_Type is rewritten as S on the record and gets the S heights.
                dtIndex_Param.Index_Type = "S"
                Select Case dtOption_Select_25

                    'Form_Option_90(S)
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

        'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー
        'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー

        'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー
        'ボタンの幅とポストの文字数から dtIndex_Param.Text_Count　を作成
        'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー
        For dtFont_Dara_Entry = 1 To dtFont_Dara_Max_Entry
            ' Looks for the font row i where row i-1 width is at most Button_Width and row i width
            ' is above it, then uses row i-1. Example: widths 0, 40, 80 and Button_Width 60 stop
            ' at i 2 and use row 1. The last pass reads dtFont(Max_Entry), so the table needs a
            ' row at that index. Button_Width is not set here for active entries; the value
            ' already on the record is used.
            If dtFont(dtFont_Dara_Entry - 1).Width <= dtIndex_Param.Button_Width And dtFont(dtFont_Dara_Entry).Width > dtIndex_Param.Button_Width Then
                Exit For
            End If
        Next
        ' When no row matches, the For loop leaves the counter at Max_Entry plus 1, and the row at
        ' Max_Entry minus 1 is used.
        If dtFont_Dara_Entry > dtFont_Dara_Max_Entry Then
            Select Case dtOption_Select_25
                Case 0
                    ' The column Font_090, Font_095 or Font_100 follows the same option as the
                    ' height, matching the 090, 095 and 100 default heights.
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                Case 1
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_095
                Case 2
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_100
                Case Else
                    dtOption_Select_25 = 0
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
            End Select
        Else
            Select Case dtOption_Select_25
                Case 0
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                Case 1
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_095
                Case 2
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_100
                Case Else
                    dtOption_Select_25 = 0
                    dtIndex_Param.Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
            End Select
        End If

        'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー


    End Sub

    ' ボタンの高さの設定の確認と決定
    Public Sub Friend_Module_Master_Index_Height_Size_Make()

        ' Each of the twelve stored heights must lie within 5 of its default
        ' dtIndex_Form_<type>_<scale>_Height, or it is reset to that default. Example: with
        ' default 30, a stored 33 or 25 is kept, but 36 becomes 30.
        If (dtOption_Select_81 >= (dtIndex_Form_S_090_Height - 5)) And (dtOption_Select_81 <= (dtIndex_Form_S_090_Height + 5)) Then
        Else
            dtOption_Select_81 = dtIndex_Form_S_090_Height

        End If

        If (dtOption_Select_82 >= (dtIndex_Form_M_090_Height - 5)) And (dtOption_Select_82 <= (dtIndex_Form_M_090_Height + 5)) Then
        Else
            dtOption_Select_82 = dtIndex_Form_M_090_Height

        End If

        If (dtOption_Select_83 >= (dtIndex_Form_L_090_Height - 5)) And (dtOption_Select_83 <= (dtIndex_Form_L_090_Height + 5)) Then
        Else
            dtOption_Select_83 = dtIndex_Form_L_090_Height

        End If

        If (dtOption_Select_84 >= (dtIndex_Form_X_090_Height - 5)) And (dtOption_Select_84 <= (dtIndex_Form_X_090_Height + 5)) Then
        Else
            dtOption_Select_84 = dtIndex_Form_X_090_Height

        End If

        ' Settings 85 to 88 hold the 095 heights for S, M, L and X, in that order.
        If (dtOption_Select_85 >= (dtIndex_Form_S_095_Height - 5)) And (dtOption_Select_85 <= (dtIndex_Form_S_095_Height + 5)) Then
        Else
            dtOption_Select_85 = dtIndex_Form_S_095_Height

        End If

        If (dtOption_Select_86 >= (dtIndex_Form_M_095_Height - 5)) And (dtOption_Select_86 <= (dtIndex_Form_M_095_Height + 5)) Then
        Else
            dtOption_Select_86 = dtIndex_Form_M_095_Height

        End If

        If (dtOption_Select_87 >= (dtIndex_Form_L_095_Height - 5)) And (dtOption_Select_87 <= (dtIndex_Form_L_095_Height + 5)) Then
        Else
            dtOption_Select_87 = dtIndex_Form_L_095_Height

        End If

        If (dtOption_Select_88 >= (dtIndex_Form_X_095_Height - 5)) And (dtOption_Select_88 <= (dtIndex_Form_X_095_Height + 5)) Then
        Else
            dtOption_Select_88 = dtIndex_Form_X_095_Height

        End If

        ' Settings 89 to 92 hold the 100 heights for S, M, L and X, in that order.
        If (dtOption_Select_89 >= (dtIndex_Form_S_100_Height - 5)) And (dtOption_Select_89 <= (dtIndex_Form_S_100_Height + 5)) Then
        Else
            dtOption_Select_89 = dtIndex_Form_S_100_Height

        End If

        If (dtOption_Select_90 >= (dtIndex_Form_M_100_Height - 5)) And (dtOption_Select_90 <= (dtIndex_Form_M_100_Height + 5)) Then
        Else
            dtOption_Select_90 = dtIndex_Form_M_100_Height

        End If

        If (dtOption_Select_91 >= (dtIndex_Form_L_100_Height - 5)) And (dtOption_Select_91 <= (dtIndex_Form_L_100_Height + 5)) Then
        Else
            dtOption_Select_91 = dtIndex_Form_L_100_Height

        End If

        If (dtOption_Select_92 >= (dtIndex_Form_X_100_Height - 5)) And (dtOption_Select_92 <= (dtIndex_Form_X_100_Height + 5)) Then
        Else
            dtOption_Select_92 = dtIndex_Form_X_100_Height

        End If

    End Sub

End Module
