' Shows one index entry as a small form holding a text button and an image button, placed and
' sized from the dtIndex record it was opened for. The entry number and a one-letter command come
' through the shared globals dtIndex_Form_049_Entry and dtIndex_Form_049_Mode, which are read at
' load and again on every Friend_Index_049_Control call. Friend_Image_SetUP turns the record's
' status, type, colour and icon fields into the buttons' text, colours and image. A left click
' launches or navigates to the entry's path, and a click on the image toggles its check flag,
' which is mirrored into dtFolder_Data_Dmy. A right click builds a menu that is passed to modal
' dialogs through shared globals, and the chosen file operation is then carried out.
Imports System.Drawing.Drawing2D
Public Class Friend_Index_049_Form
    '
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command copied from dtIndex_Form_049_Mode; Load handles C and O, and
    ''' Friend_Index_049_Control handles O, S, R, P, G, E, T and Q.
    ''' </summary>
    Dim pvIndex_Mode As Char
    '
    Private Sub Friend_Index_049_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        pvIndex_Entry = dtIndex_Form_049_Entry
        pvIndex_Mode = dtIndex_Form_049_Mode
        '
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Geometry comes from the index record; in mode C the width is overridden again below.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Friend_of_Filer_Index_049(" & dtProgram_Process_ID & ")"
        '
        Call Friend_Image_SetUP()
        '
        Select Case pvIndex_Mode
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub
    '
    Public Sub Friend_Index_049_Control()
        '
        pvIndex_Entry = dtIndex_Form_049_Entry
        pvIndex_Mode = dtIndex_Form_049_Mode
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        '
        Select Case pvIndex_Mode
            ' O restores the record's full width, for example after a C collapse at load, and
            ' records open mode. A C command here gets no collapse, only the geometry above.
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' S only recolours the text button; the colours stay until a later Friend_Image_SetUP
            ' call, such as one from command R, repaints them.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "P"
                ' PerformClick raises the image button's Click handler, so the check toggle runs
                ' through the same code as a mouse click.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' The record is marked open before the simulated click, which launches the entry
                ' and then requests the index to close.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' After Close and Dispose this form instance must not be used again; a new one is
                ' needed.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select
        '
    End Sub
    '
    Private Sub Friend_Image_SetUP()
        '
        Dim WorkCode1 As String
        Dim WorkCode3 As String
        Dim WorkCode4 As String
        Dim WorkInteger As Integer
        Dim WorkFont1 As Font
        Dim Workfont2 As Font
        '
        WorkFont1 = Friend_Index_Button.Font
        Workfont2 = Friend_Index_Image_Button.Font
        '
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New System.Drawing.Font(WorkFont1.FontFamily, 9.0!, System.Drawing.FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New System.Drawing.Font(WorkFont1.FontFamily, 9.5!, System.Drawing.FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New System.Drawing.Font(WorkFont1.FontFamily, 10.0!, System.Drawing.FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New System.Drawing.Font(WorkFont1.FontFamily, 9.0!, System.Drawing.FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New System.Drawing.Font(Workfont2.FontFamily, 7.25!)
        ' An old font is disposed only if it is neither the form's font nor the one now on the
        ' button, because a control left on its parent's font shares that object.
        If WorkFont1 IsNot Me.Font AndAlso WorkFont1 IsNot Friend_Index_Button.Font Then WorkFont1.Dispose()
        If Workfont2 IsNot Me.Font AndAlso Workfont2 IsNot Friend_Index_Image_Button.Font Then Workfont2.Dispose()
        '
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                WorkCode1 = dtIndex(pvIndex_Entry - 1).Index_Type
                Select Case WorkCode1
                    Case "F"                    'インデックスの[01]コントロール
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_02
                        WorkCode4 = dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Select Case WorkCode4
                            Case "N"    '不可視専用
                            Case "Y"    '不可視専用
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M", "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_02
                        '
                        WorkCode3 = dtIndex(pvIndex_Entry - 1).Comment_Line
                        Select Case WorkCode3
                            Case "N"    '不可視専用
                            Case "Y"    '不可視専用
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        '
                        WorkCode4 = dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Select Case WorkCode4
                            Case "N"    '不可視専用
                            Case "Y"    '不可視専用
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
            Case Else
                Exit Sub
        End Select
        '
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"    'Active
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "N"
                        Select Case dtIndex(pvIndex_Entry - 1).ID
                            Case "F"
                                Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                            Case "L"
                                Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else
                                Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select
                    Case "S"
                        ' Color.FromArgb throws if any of the four stored components is outside 0
                        ' to 255.
                        Friend_Index_Button.BackColor = System.Drawing.Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = System.Drawing.Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select
            Case "H"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
            Case "D"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
            Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select
        '
        WorkInteger = dtIndex(pvIndex_Entry - 1).Image_Number
        '
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"    '消去済みの場合は、[不可]とする
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "A"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(WorkInteger - 1).Image
                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(WorkInteger - 1).Image
                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = dtImage(WorkInteger - 1).Image
                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(WorkInteger - 1).Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub
    '
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' All left-click handling goes through one procedure so the E command's PerformClick takes
        ' the same route.
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub
    '
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        '
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' The main form's drag-drop procedure reads these four globals, so they
                        ' must be set before the call.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub
                        '
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Leaving here skips the close request at the end, so the index stays
                        ' shown after a folder jump.
                        Exit Sub
                        '
                    Case "L"
                        'インデックスエントリー番号の[Path]の登録されたアプリケーションの実行
                        Try
                            Dim WorkTarget_Folder As String
                            WorkTarget_Folder = dtIndex(pvIndex_Entry - 1).Path                                    '開く
                            ' Starting the path alone lets the shell open it with its associated
                            ' program. History is only recorded if the start does not throw,
                            ' because the update follows it inside the Try.
                            System.Diagnostics.Process.Start(WorkTarget_Folder)
                            '
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                            '
                        Catch ex As Exception
                            ' The short message form reads its position, width and text from these
                            ' globals; it is placed 100 pixels right of this form.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" + vbCrLf + _
                                    "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' For Image_ID P, Image_Number selects the program entry in
                                ' dtParg_Icon whose Path is the executable to run.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The file path is wrapped in double quotes so a path with
                                    ' spaces reaches the program as one argument; C:\My Docs\a.txt
                                    ' becomes "C:\My Docs\a.txt".
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    '
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                    '
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" + vbCrLf + _
                                            "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control
                                End Try
                            Case Else
                                Try
                                    ' Any other Image_ID hands the path to Explorer as its
                                    ' argument.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    '
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                    '
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" + vbCrLf + _
                                            "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control
                                End Try
                                '
                        End Select
                End Select
                '
            Case "D"   'アクティブでないインデックス選択は許可しない
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" + vbCrLf + _
                        "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control
        End Select
        '
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest
        '
    End Sub
    '
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        'イメージボタンをクリックした場合は、チェックフラグをON/OFF
        '
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        '
        Dim Workinteger As Integer = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(Workinteger - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        '
        Call Friend_Image_SetUP()
        '
    End Sub
    '
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        '
        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub
        End If
        '
    End Sub
    '
    'インデックスフォームエントリーでの右ボタン処理
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        '
        If e.Button = MouseButtons.Right Then
            ' Shared with command G so the menu can be opened without a mouse event.
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
        '
    End Sub
    '
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        '
        Dim objProcessStartInfo As New System.Diagnostics.ProcessStartInfo()
        '
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        '
        Select Case dtFile_Call_Index_ID
            Case "F"       'ファイル選択の場合、Md5-CRCのコントロールは無し
                ' The entry count, menu texts and position are read by Friend_Left_Menu_Form
                ' during ShowDialog, and the choice comes back in dtLeft_Form_Select. Choices 0
                ' and 1 leave the request empty.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                Select Case dtLeft_Form_Select
                    Case 2      'ファイルの削除
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3      'ファイルのコピー
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4      'ファイルのリネーム
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5      'ファイルの切り取り
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 0, 1
                End Select
            Case "P"       '物理フォルダーのリクエスト
                ' Reads the cooperation settings from the registry. A positive drCooperation_Entry
                ' raises the entry count from 7 to 8; the paste text at position 7 is assigned
                ' either way.
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
                    dtLeft_Form_Req_Menu_Entry = 7
                End If
                dtLeft_Form_Title = "インデックス右クリックメニュー"
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・新たなファィラーで開く　"
                dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く　"
                dtLeft_Form_Menu(3) = "・フォルダの削除　"
                dtLeft_Form_Menu(4) = "・フォルダのコピー　"
                dtLeft_Form_Menu(5) = "・フォルダのリネーム　"
                dtLeft_Form_Menu(6) = "・フォルダの切り取り　"
                dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                '
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case 0      'メニューの終了
                    Case 1      'セパレーター
                    Case 2      '別のファイラーを開く
                        dtFile_Call_Reqest = "New Filer"
                    Case 3      'マネージャーで開く
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4      'ファイルの削除
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5      'ファイルのコピー
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6      'ファイルのリネーム
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7      'ファイルの切り取り
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8      'ファイルの貼り付け
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select
            Case Else
        End Select
        '
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                'インデックスエントリー番号の[Path]のフォルダーを新規の別のファイラーウィンドウで開き、アクセス履歴を登録
                '
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                objProcessStartInfo.FileName = dcProgram_Home_Dir + "\Friend_of_Filer.exe"
                objProcessStartInfo.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(objProcessStartInfo)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" + vbCrLf + _
                            "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control
                End Try
            Case "Goto Filer"
                'インデックスエントリーのフォルダーをWindowsのファイラーで開く
                '
                Try
                    ' Explorer is given the index record's path, while New Filer above uses the
                    ' folder row's path.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" + vbCrLf + _
                            "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                '
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        'リネーミングフォームコントロール
                        '
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        '
                        Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                        '
                    Case "Paste"
                        '
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                        '
                End Select
                ' The file access dialog carries out dtFile_Call_Reqest from the shared globals. A
                ' status of N afterwards shows a completion message tagged with the request label.
                Call Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" + dtFile_Call_Reqest_Msg + vbCrLf + _
                            "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control
                End If
                '
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub
                End Select
        End Select
        '
    End Sub
    '
End Class
