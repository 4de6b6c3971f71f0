' Handles three jobs for the main filer form: passing an index request to one of fifty numbered
' index forms, finishing a drop onto an index, and showing fixed-layout notice dialogs. All data
' travels through shared fields rather than parameters. A caller sets request and mode fields
' before it invokes a routine, and the routine reads results such as dtPath_Form_Return back from
' fields once a modal dialog closes. A drop is handled in two stages: a public method arms a
' timer, and the timer's Tick closes the folder index form, runs the path dialog, rebuilds image
' and page data, and reopens the folder index form. Every notice routine fills dsMsgDialog_Msg
' first and then opens the OK dialog modally.
Partial Public Class Friend_Main_Filer_Form
    Inherits Form

#Region "ショートカット関数"

    ''' <summary>
    ''' Sends the pending request in dtFolder_Form_Filer_Index_Request to the index form whose
    ''' number equals dtFolder_Form_Filer_Index_Entry. For entry 3, dtIndex_Form_003_Mode receives
    ''' the request and Friend_Index_003_Form.Friend_Index_003_Control runs. An entry outside 1 to
    ''' 50, including 0, matches no case, so the method returns without touching any form.
    ''' </summary>
    Private Sub Friend_Shortcut_Index_Proc_Request()

        ' Every case stores the mode field before it calls the control routine, so that routine
        ' already sees the new request. If the two lines were swapped in any case, the form would
        ' run with the mode left over from the previous request.
        Select Case dtFolder_Form_Filer_Index_Entry

            Case 1
                dtIndex_Form_001_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_001_Form.Friend_Index_001_Control()
                Exit Sub

            Case 2
                dtIndex_Form_002_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_002_Form.Friend_Index_002_Control()
                Exit Sub

            Case 3
                dtIndex_Form_003_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_003_Form.Friend_Index_003_Control()
                Exit Sub

            Case 4
                dtIndex_Form_004_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_004_Form.Friend_Index_004_Control()
                Exit Sub

            Case 5
                dtIndex_Form_005_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_005_Form.Friend_Index_005_Control()
                Exit Sub

            Case 6
                dtIndex_Form_006_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_006_Form.Friend_Index_006_Control()
                Exit Sub

            Case 7
                dtIndex_Form_007_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_007_Form.Friend_Index_007_Control()
                Exit Sub

            Case 8
                dtIndex_Form_008_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_008_Form.Friend_Index_008_Control()
                Exit Sub

            Case 9
                dtIndex_Form_009_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_009_Form.Friend_Index_009_Control()
                Exit Sub

            Case 10
                dtIndex_Form_010_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_010_Form.Friend_Index_010_Control()
                Exit Sub

            Case 11
                dtIndex_Form_011_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_011_Form.Friend_Index_011_Control()
                Exit Sub

            Case 12
                dtIndex_Form_012_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_012_Form.Friend_Index_012_Control()
                Exit Sub

            Case 13
                dtIndex_Form_013_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_013_Form.Friend_Index_013_Control()
                Exit Sub

            Case 14
                dtIndex_Form_014_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_014_Form.Friend_Index_014_Control()
                Exit Sub

            Case 15
                dtIndex_Form_015_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_015_Form.Friend_Index_015_Control()
                Exit Sub

            Case 16
                dtIndex_Form_016_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_016_Form.Friend_Index_016_Control()
                Exit Sub

            Case 17
                dtIndex_Form_017_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_017_Form.Friend_Index_017_Control()
                Exit Sub

            Case 18
                dtIndex_Form_018_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_018_Form.Friend_Index_018_Control()
                Exit Sub

            Case 19
                dtIndex_Form_019_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_019_Form.Friend_Index_019_Control()
                Exit Sub

            Case 20
                dtIndex_Form_020_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_020_Form.Friend_Index_020_Control()
                Exit Sub

            Case 21
                dtIndex_Form_021_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_021_Form.Friend_Index_021_Control()
                Exit Sub

            Case 22
                dtIndex_Form_022_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_022_Form.Friend_Index_022_Control()
                Exit Sub

            Case 23
                dtIndex_Form_023_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_023_Form.Friend_Index_023_Control()
                Exit Sub

            Case 24
                dtIndex_Form_024_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_024_Form.Friend_Index_024_Control()
                Exit Sub

            Case 25
                dtIndex_Form_025_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_025_Form.Friend_Index_025_Control()
                Exit Sub

            Case 26
                dtIndex_Form_026_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_026_Form.Friend_Index_026_Control()
                Exit Sub

            Case 27
                dtIndex_Form_027_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_027_Form.Friend_Index_027_Control()
                Exit Sub

            Case 28
                dtIndex_Form_028_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_028_Form.Friend_Index_028_Control()
                Exit Sub

            Case 29
                dtIndex_Form_029_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_029_Form.Friend_Index_029_Control()
                Exit Sub

            Case 30
                dtIndex_Form_030_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_030_Form.Friend_Index_030_Control()
                Exit Sub

            Case 31
                dtIndex_Form_031_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_031_Form.Friend_Index_031_Control()
                Exit Sub

            Case 32
                dtIndex_Form_032_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_032_Form.Friend_Index_032_Control()
                Exit Sub

            Case 33
                dtIndex_Form_033_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_033_Form.Friend_Index_033_Control()
                Exit Sub

            Case 34
                dtIndex_Form_034_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_034_Form.Friend_Index_034_Control()
                Exit Sub

            Case 35
                dtIndex_Form_035_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_035_Form.Friend_Index_035_Control()
                Exit Sub

            Case 36
                dtIndex_Form_036_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_036_Form.Friend_Index_036_Control()
                Exit Sub

            Case 37
                dtIndex_Form_037_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_037_Form.Friend_Index_037_Control()
                Exit Sub

            Case 38
                dtIndex_Form_038_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_038_Form.Friend_Index_038_Control()
                Exit Sub

            Case 39
                dtIndex_Form_039_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_039_Form.Friend_Index_039_Control()
                Exit Sub

            Case 40
                dtIndex_Form_040_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_040_Form.Friend_Index_040_Control()
                Exit Sub

            Case 41
                dtIndex_Form_041_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_041_Form.Friend_Index_041_Control()
                Exit Sub

            Case 42
                dtIndex_Form_042_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_042_Form.Friend_Index_042_Control()
                Exit Sub

            Case 43
                dtIndex_Form_043_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_043_Form.Friend_Index_043_Control()
                Exit Sub

            Case 44
                dtIndex_Form_044_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_044_Form.Friend_Index_044_Control()
                Exit Sub

            Case 45
                dtIndex_Form_045_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_045_Form.Friend_Index_045_Control()
                Exit Sub

            Case 46
                dtIndex_Form_046_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_046_Form.Friend_Index_046_Control()
                Exit Sub

            Case 47
                dtIndex_Form_047_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_047_Form.Friend_Index_047_Control()
                Exit Sub

            Case 48
                dtIndex_Form_048_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_048_Form.Friend_Index_048_Control()
                Exit Sub

            Case 49
                dtIndex_Form_049_Mode = dtFolder_Form_Filer_Index_Request
                Call Friend_Index_049_Form.Friend_Index_049_Control()
                Exit Sub

            Case 50
                dtIndex_Form_050_Mode = dtFolder_Form_Filer_Index_Request
                ' Fifty is the highest form number handled here, so a new numbered index form
                ' needs its own case added.
                Call Friend_Index_050_Form.Friend_Index_050_Control()
                Exit Sub

        End Select

    End Sub

#End Region

#Region "インデックス変更処理"

    ''' <summary>
    ''' Rebuilds the folder index form when the data button is clicked. It terminates the form and
    ''' then opens it again, setting dtFolder_Control_Reqest to "T" before the terminate call and to
    ''' "O" before the open call.
    ''' </summary>
    Private Sub Friend_Filer_Data_Button_Click(sender As Object, e As EventArgs) Handles Friend_Filer_Data_Button.Click

        '########################################
        'インデックスフォームオープン
        '########################################

        dtFolder_Control_Reqest = "T"
        ' The request code is assigned immediately before each call that it belongs to. If the
        ' order were changed, a routine could run with the other routine's code still set.
        Friend_Main_Folder_Index_Form_Term()
        dtFolder_Control_Reqest = "O"
        Friend_Main_Folder_Index_Form_Open()

        '########################################
        '最前面フォームの設定
        '########################################
        Me.TopMost = True
        ' Turning TopMost on and then straight back off brings the main form to the front once
        ' without keeping it pinned above other windows.
        Me.TopMost = False

    End Sub

#End Region

#Region "ドラッグドロップ"

    ''' <summary>
    ''' Delays drop handling instead of doing the work inside the caller. It arms
    ''' Friend_Main_Drop_Timer for 300 milliseconds, and the real processing happens later in the
    ''' Tick handler on the form's message loop. The drop status, mode and path fields must already
    ''' be set when this is called, because the handler reads them then.
    ''' </summary>
    Public Sub Friend_Main_Public_Sub_DragDrop_Proc_Sub()

        Friend_Main_Drop_Timer.Interval = 300
        Friend_Main_Drop_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Handles one delayed drop. It closes the folder index form and then branches on
    ''' dtDrop_Index_Status: "N" processes a single dropped item, "O" rejects the drop with a
    ''' warning, and any other value ends the handler with the folder index form still closed.
    ''' </summary>
    Private Sub Friend_Main_Drop_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Main_Drop_Timer.Tick

        Dim wkLen As Long

        ' The timer is stopped before any modal dialog opens. A running timer would keep firing
        ' Tick inside the dialog's message loop and re-enter this handler while the first pass is
        ' still waiting.
        Friend_Main_Drop_Timer.Stop()
        Friend_Main_Drop_Timer.Enabled = False

        ' The folder index form is closed here first. Only the "N" path that reaches the rebuild
        ' opens it again, so every early Exit Sub below leaves it closed.
        dtFolder_Control_Reqest = "T"
        Friend_Main_Folder_Index_Form_Term()

        Select Case dtDrop_Index_Status

            Case "N"

                '####################################################################
                '        : 通常処理
                'レベル  : Form
                '####################################################################

                wkLen = Len(dcProgram_BackUp_File_Dir)

                '########################################
                'フォルダ　パス　格納
                '########################################
                dtPath_Form_Call_Mode = "N"
                ' The dropped path is copied unchanged, and its folder comes from
                ' Path.GetDirectoryName. For example, "C:\Data\a.txt" gives the folder "C:\Data",
                ' and on the "F" path it also gives the file name "a.txt". A root path such as
                ' "C:\" has no parent, so the folder field becomes Nothing.
                dtPath_Form_Call_Path = dtDrop_Index_Path
                dtPath_Form_Call_Dir = System.IO.Path.GetDirectoryName(dtPath_Form_Call_Path)

                ' The drop mode chooses how the path dialog opens. "F" keeps the file name and
                ' uses mode "Make". "P" and "U" clear the name and use mode "Read". Any other mode
                ' exits before the dialog, with the call path fields already overwritten.
                Select Case dtDrop_Index_Mode

                    Case "F"

                        dtPath_Form_Call_File_Name = System.IO.Path.GetFileName(dtPath_Form_Call_Path)
                        dtPath_Form_Mode = "Make"
                        Friend_File_Path_Form.ShowDialog()

                    Case "P"

                        dtPath_Form_Call_File_Name = ""
                        dtPath_Form_Mode = "Read"
                        Friend_File_Path_Form.ShowDialog()

                    Case "U"

                        dtPath_Form_Call_File_Name = ""
                        dtPath_Form_Mode = "Read"
                        Friend_File_Path_Form.ShowDialog()

                    Case Else
                        Exit Sub

                End Select

                ' dtPath_Form_Return is read only after the modal dialog has closed. "Read" copies
                ' the call fields, "Access" shows the access notice, and "Table" adds nothing. All
                ' three then go on to the rebuild below.
                Select Case dtPath_Form_Return

                    Case "Read"

                        ' The path, folder and name are copied as they stand after the dialog. Any
                        ' change the dialog made to the call fields therefore reaches the
                        ' dtFolder_Call fields.
                        dtFolder_Call_Path = dtPath_Form_Call_Path
                        dtFolder_Call_Dir = dtPath_Form_Call_Dir
                        dtFolder_Call_File_Name = dtPath_Form_Call_File_Name

                    Case "Access"

                        '########################################
                        'アクセス不可能
                        '########################################

                        Friend_Filer_Accsess_Error_File()

                    ' "Table" has no work of its own here and goes straight to the rebuild steps.
                    Case "Table"


                    ' Any other return value shows a short warning and skips the rebuild and
                    ' reopen. The message is placed directly under the main form at the same left
                    ' edge. For example, a form at Top 100 with Height 400 puts the message top at
                    ' 500, and the message width is fixed at 350.
                    Case Else
                        '########################################
                        '不明なリターン
                        'タスク異常
                        '########################################
                        dtShort_Mag_Top = Me.Top + Me.Height
                        dtShort_Msg_Left = Me.Left
                        dtShort_Msg_Width = 350
                        dtShort_Mag = "*W インデックスへのドロップ" & vbCrLf & _
                                      "ドロップされたフォルダにはアクセスできません。"
                        Call Friend_Main_Short_Msg()

                        Exit Sub

                End Select

                '############################################
                'インデックスの再セットアップ
                ' フォルダイメージフォームの再セットアップ
                '############################################
                Call Friend_Main_Form_Image_Data_Setup()
                ' The rebuild runs in a fixed order. The main form image data is set up, then the
                ' folder form image data, and then the index pages are recomputed by
                ' Friend_Module_Index_Page, which produces the dtPage table read below.
                Call Friend_Main_Folder_Form_Image_Data_Setup()

                '########################################
                'インデックスファイル再セットアップ
                '########################################
                Call Friend_Module_Index_Process.Friend_Module_Index_Page()
                ' Page numbers here start at 1, and the dtPage array starts at 0. Page 1 therefore
                ' reads dtPage(0), and that element must exist whenever dtFolder_Data_Ended_Entry
                ' is greater than zero.
                dtPage_Proc_Entry = 1

                '########################################
                'インデックスの存在
                '########################################
                If dtFolder_Data_Ended_Entry > 0 Then


                    '########################################
                    'ページ再設定
                    '########################################
                    dtFolder_Start_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Start_Entry
                    ' The start, end and stock entries of the first page become the current folder
                    ' range before Friend_Main_Index_Form_Image_Data_Setup runs. That setup
                    ' therefore draws page 1.
                    dtFolder_Ended_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Ended_Entry
                    dtFolder_Stock_Folder_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry

                    '############################################
                    'インデックスの再セットアップ
                    '############################################
                    Call Friend_Main_Index_Form_Image_Data_Setup()

                    '########################################
                    'インデックスボタンの設定
                    '########################################
                    Friend_Filer_Sort_Button.Enabled = True

                Else

                    '########################################
                    'ページ再設定
                    '########################################
                    dtPage_Proc_Entry = 0
                    ' When no index entries remain, the page number and every range field are
                    ' reset to 0, and the sort button is turned off. This prevents a sort from
                    ' being started on an empty index.
                    dtFolder_Index_Start_Entry = 0
                    dtFolder_Index_Ended_Entry = 0
                    dtFolder_Start_Folder_Entry = 0
                    dtFolder_Ended_Folder_Entry = 0
                    dtFolder_Stock_Folder_Entry = 0

                    '########################################
                    'インデックスボタンの設定
                    '########################################
                    Friend_Filer_Sort_Button.Enabled = False

                End If

                '############################################
                'フォルダ情報
                '############################################
                dtFolder_Control_Reqest = "T"
                ' The folder index form is reopened only after the page fields are set, so it
                ' opens with the rebuilt data. The "T" then "O" pairing matches the one used by
                ' the data button.
                Call Friend_Main_Folder_Index_Form_Term()
                dtFolder_Control_Reqest = "O"
                Call Friend_Main_Folder_Index_Form_Open()

                ' This value is set after the open call has already returned, so the open routine
                ' does not see it during this reopen.
                dtFolder_Form_Button_Check = "Name"

                '########################################
                '最前面フォームの設定
                '########################################
                Me.TopMost = True
                ' This is the same front-then-release TopMost toggle, so the main form comes
                ' forward after the dialog and rebuild.
                Me.TopMost = False

            ' Status "O" means the drop cannot be accepted. A warning appears under the main form,
            ' and the folder index form closed at the start of the handler stays closed.
            Case "O"

                dtShort_Mag_Top = Me.Top + Me.Height
                dtShort_Msg_Left = Me.Left
                dtShort_Msg_Width = 350
                dtShort_Mag = "*W インデックスのショートカットモード" & vbCrLf & _
                              "複数ファイルのドロップは受付できません。"
                Call Friend_Main_Short_Msg()

                Exit Sub

            Case Else

        End Select

    End Sub

#End Region

#Region "起動時ビックメスセージ"

    ''' <summary>
    ''' Shows the notice that the process limit has been reached, including the count in
    ''' dtProgram_Process, the host, the user and the version details. The four option flags are
    ''' joined with no separator; for example, "1", "0", "1" and "1" appear as 1011.
    ''' </summary>
    Private Sub Friend_Filer_Message_Folder_Error()

        '############################################
        'OK画面
        '############################################
        dsMsgDialog_Msg = "【ソフト名称】ショートカットの友ファイラー   Friend of Filer" & vbCrLf & _
                          "【　用　途　】インデックス型ファイラー" & vbCrLf & vbCrLf & _
                          "  「Friend of Filer」をご利用頂きありがとうございます。" & vbCrLf & vbCrLf & _
                          "　  起動プロセスが最大プロセス制限です。　" & vbCrLf & _
                          "    起動プロセス ：  " & dtProgram_Process & vbCrLf & vbCrLf & vbCrLf & _
                          "　  コンピュータ　    : " & dcProgram_Host_Name & vbCrLf & _
                          "  　ご利用ユーザ　  : " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                          "　  Friend of Filer  Version " & dcProgram_Version & "-" & dcProgram_Revision & " " & _
                          "(" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                                dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & _
                          ") "
        Friend_Messge_OK_Form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shows the version-or-revision mismatch notice, which asks the user to run setup from the
    ''' newly distributed folder. Its footer is built the same way as in the other notices.
    ''' </summary>
    Private Sub Friend_Filer_Message_Version_Error()


        '############################################
        'OK画面
        '############################################
        dsMsgDialog_Msg = "【ソフト名称】ショートカットの友ファイラー   Friend of Filer" & vbCrLf & _
                          "【　用　途　】インデックス型ファイラー" & vbCrLf & vbCrLf & _
                          "  「Friend of Filer」をご利用頂きありがとうございます。" & vbCrLf & vbCrLf & _
                          "　   　バージョン or リビジョンが不一致です。" & vbCrLf & vbCrLf & _
                          "    新たに配布されましたフォルダ内「setup」の実行をお願いします。!!    " & vbCrLf & vbCrLf & _
                          "　  コンピュータ　    : " & dcProgram_Host_Name & vbCrLf & _
                          "  　ご利用ユーザ　  : " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                          "　  Friend of Filer  Version " & dcProgram_Version & "-" & dcProgram_Revision & " " & _
                          "(" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                                dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & _
                          ") "
        Friend_Messge_OK_Form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shows the notice that initial setup has not been done, which asks the user to run setup from
    ''' the extracted folder.
    ''' </summary>
    Private Sub Friend_Filer_Message_Non_Setup()


        '############################################
        'OK画面
        '############################################
        dsMsgDialog_Msg = "【ソフト名称】ショートカットの友ファイラー   Friend of Filer" & vbCrLf & _
                          "【　用　途　】インデックス型ファイラー" & vbCrLf & vbCrLf & _
                          "  「Friend of Filer」をご利用頂きありがとうございます。" & vbCrLf & vbCrLf & _
                          "　   　初期設定が未実施です。" & vbCrLf & vbCrLf & _
                          "    解凍されましたフォルダ内「setup」の実行をお願いします。!!    " & vbCrLf & vbCrLf & _
                          "　  コンピュータ　    : " & dcProgram_Host_Name & vbCrLf & _
                          "  　ご利用ユーザ　  : " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                          "　  Friend of Filer  Version " & dcProgram_Version & "-" & dcProgram_Revision & " " & _
                          "(" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                                dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & _
                          ") "
        Friend_Messge_OK_Form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Builds the access error notice for dtPath_Form_Call_Path, with a reason line chosen by
    ''' dtPath_Form_Sub_Return.
    ''' </summary>
    Private Sub Friend_Filer_Accsess_Error_File()

        ' The folder line is passed through dcProgram_Dir_Msg. The line is written to that field,
        ' Friend_File_Access_Form_Msg_File_Dir is called, and the result is read back from the
        ' same field. The field must therefore be assigned before the call.
        Dim wkMsg As String
        ' The reason line starts as Nothing. "System IO" and unlisted return values leave it that
        ' way, and VB concatenation treats Nothing as an empty string, so the notice then shows an
        ' empty reason line.
        Dim wkAttribute As String = Nothing

        '############################################
        'ディレクト出力
        '############################################
        wkMsg = "    起動フォルダ ：  " & dtPath_Form_Call_Path
        dcProgram_Dir_Msg = wkMsg
        Call Friend_File_Access_Form_Msg_File_Dir()
        wkMsg = dcProgram_Dir_Msg

        ' Hidden, system and temporary folders each get their own reason text. The text is matched
        ' case by case on the exact strings stored in dtPath_Form_Sub_Return.
        Select Case dtPath_Form_Sub_Return

            Case "Hidden folder"

                wkAttribute = "　  隠しファイルのためアクセスできません。"

            Case "System folder"

                wkAttribute = "　  システムファイルのためアクセスできません。"

            Case "Temporary folder"

                wkAttribute = "　  一時ファイルのためアクセスできません。"

            Case "System IO"

            Case Else

        End Select

        '############################################
        'OK画面
        '############################################
        dsMsgDialog_Msg = "【ソフト名称】ショートカットの友ファイラー   Friend of Filer" & vbCrLf & _
                          "【　用　途　】インデックス型ファイラー" & vbCrLf & vbCrLf & _
                          "  「Friend of Filer」をご利用頂きありがとうございます。" & vbCrLf & vbCrLf & _
                          wkMsg & vbCrLf & _
                          wkAttribute & vbCrLf & vbCrLf & _
                          "　  コンピュータ　    : " & dcProgram_Host_Name & vbCrLf & _
                          "  　ご利用ユーザ　   : " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                          "　  Friend of Filer  Version " & dcProgram_Version & "-" & dcProgram_Revision & " " & _
                          "(" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                                dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & _
                          ") "
        ' ShowDialog blocks until the notice is dismissed. The drop handler resumes with the
        ' rebuild only after the user closes it.
        Friend_Messge_OK_Form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reports that the configured home folder and the running program's folder do not match. Both
    ''' paths go through the same formatting routine before they are placed in the notice.
    ''' </summary>
    Private Sub Friend_Filer_Home_Dir_Error_File()

        Dim wkMsg01 As String
        Dim wkMsg02 As String


        '############################################
        'ディレクト出力
        '############################################
        wkMsg01 = "    ホームフォルダ ：  " & dtOption_Home_Dir
        dcProgram_Dir_Msg = wkMsg01
        Call Friend_File_Access_Form_Msg_File_Dir()
        wkMsg01 = dcProgram_Dir_Msg

        ' The second pass overwrites dcProgram_Dir_Msg. The first formatted line must therefore be
        ' copied out into wkMsg01 before this point, or both lines would show the program folder.
        wkMsg02 = "    実行フォルダ　 ：  " & dcProgram_Home_Dir
        dcProgram_Dir_Msg = wkMsg02
        Call Friend_File_Access_Form_Msg_File_Dir()
        wkMsg02 = dcProgram_Dir_Msg

        '############################################
        'OK画面
        '############################################
        dsMsgDialog_Msg = "【ソフト名称】ショートカットの友ファイラー   Friend of Filer" & vbCrLf & _
                          "【　用　途　】インデックス型ファイラー" & vbCrLf & vbCrLf & _
                          "  「Friend of Filer」をご利用頂きありがとうございます。" & vbCrLf & vbCrLf & _
                          "　  ホームフォルダが一致しません。" & vbCrLf & vbCrLf & _
                          wkMsg01 & vbCrLf & _
                          wkMsg02 & vbCrLf & vbCrLf & _
                          "　  コンピュータ　    : " & dcProgram_Host_Name & vbCrLf & _
                          "  　ご利用ユーザ　  : " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                          "　  Friend of Filer  Version " & dcProgram_Version & "-" & dcProgram_Revision & " " & _
                          "(" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                                dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & _
                          ") "
        ' The notice is modal, so this method returns only after the user closes the OK dialog.
        Friend_Messge_OK_Form.ShowDialog()

    End Sub

#End Region

End Class
