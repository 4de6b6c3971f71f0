''' <summary>
''' Shows one dtIndex record as a floating form with a text button and an image button. The record
''' number and a one-letter mode come from the shared dtIndex_Form_017_Entry and
''' dtIndex_Form_017_Mode. Both the Load event and Friend_Index_017_Control copy these into fields,
''' take the form's geometry from the record and act on the mode. Friend_Image_SetUP builds the
''' button font, text, colours and icon from the record. A text-button click opens a folder in the
''' main filer or starts a shortcut or file, then asks the main form to close the index. An
''' image-button click toggles a check mark shared with dtFolder_Data_Dmy, and a right-click opens a
''' file menu whose choice runs through Friend_File_Access_Form.
''' </summary>
Public Class Friend_Index_017_Form
    ''' <summary>
    ''' One-based position of this form's record in dtIndex. Every access subtracts 1, so entry 1
    ''' reads dtIndex(0), and the value must be at least 1 before any method here runs.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command for this form. Load acts on "C" and "O". Friend_Index_017_Control acts on
    ''' "O", "S", "R", "P", "G", "E" and "T". Any other letter changes only the geometry.
    ''' </summary>
    Dim pvIndex_Mode As Char

    Private Sub Friend_Index_017_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        '=====================================================================================
        '   処理概要：インデックスコントロール
        '   説　明  ：フォームを表示する際のコントロール変数の設定
        '             
        '   注意事項：このファームはサブメニューでCloseは禁止、Disposeのみ
        '=====================================================================================
        pvIndex_Entry = dtIndex_Form_017_Entry
        ' Both fields must be set before the geometry lines and before Friend_Image_SetUP, because
        ' all of them index dtIndex through pvIndex_Entry.
        pvIndex_Mode = dtIndex_Form_017_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' The record owns the position and size, and the form copies them.
        ' Friend_Index_017_Control reapplies them on each call.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Friend_of_Filer_Index_017(" & dtProgram_Process_ID & ")"

        ' Runs before the mode switch, so the buttons are fully built even when the form is then
        ' narrowed.
        Friend_Image_SetUP()

        ' "C" shrinks the form to 24 pixels wide while the record keeps its full Width. A later
        ' Friend_Index_017_Control call restores that width from the record. Either mode is
        ' written back to the record so other code can read the form's state.
        Select Case pvIndex_Mode
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub

    ''' <summary>
    ''' Command entry point for other code, which first sets dtIndex_Form_017_Entry and
    ''' dtIndex_Form_017_Mode. Both are re-read on every call, so the instance follows whatever
    ''' record the caller names. Because Width is reset from the record before the switch, any
    ''' command undoes an earlier "C" narrowing.
    ''' </summary>
    Public Sub Friend_Index_017_Control()

        '=====================================================================================
        '   処理概要：インデックス外部コントロール
        '   説　明  ：Friend_Index_017_Formインスタンスに対するコマンドコントロール
        '   
        '   注意事項：
        '=====================================================================================
        pvIndex_Entry = dtIndex_Form_017_Entry
        pvIndex_Mode = dtIndex_Form_017_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' "S" only recolours the text button with the selection colours and does not touch
                ' the record. A later "R" rebuilds the normal colours through Friend_Image_SetUP,
                ' but only for statuses A, D or H, since other statuses return before the colour
                ' step.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "P"
                ' "P" toggles the check mark exactly as a user click on the image button would.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                ' "G" opens the right-click file menu without a mouse event.
                Friend_Index_Button_MouseDown_Sub_Proc()

            Case "E"
                ' "E" records mode "O" first, then runs the full click path, which launches the
                ' entry and sends the close request.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()


            Case "T"
                ' "T" ends this instance. Close runs the form's closing events, and Dispose then
                ' frees its handles and controls.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select

    End Sub
    ''' <summary>
    ''' Builds the button display in a fixed order: fonts, text, colours, icon. Fonts are always
    ''' set. If the record status is not A, D or H, the method returns after the fonts and leaves
    ''' the previous text, colours and icon in place.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pvIcon_Number As Integer

        '===============================================================
        'フォームのボタンの表示スペックの設定
        '　機能概要：ボタンサイズとフォントの設定
        '　Indexがフォルダー、ファイル、アプリケーションの時に行う
        '　フォントはオプション設定で選択出来る
        '　非表示、ホールドの時には表示しない
        '　ボタンは表示物Numberを持ち、表示物：アイコンはNumberに対して行う
        '===============================================================


        Dim pvButton_Font As System.Drawing.Font = Friend_Index_Button.Font
        ' The current fonts are kept so they can be disposed once the new ones are assigned.
        Dim pvImage_Font As System.Drawing.Font = Friend_Index_Image_Button.Font

        ' The option selects a bold size of 9.0, 9.5 or 10.0 for values 0, 1 and 2. Any other
        ' value, for example 5, is reset to 0 in the shared option itself and gets 9.0.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.0, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 10.0, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.0, FontStyle.Bold)
        End Select

        ' The image button always gets a regular 7.25 font in its existing family.
        Friend_Index_Image_Button.Font = New Font(pvImage_Font.FontFamily, 7.25)
        ' An old font is disposed only when it is neither the form's own Font (which the control
        ' may have been sharing) nor the font now on the control, so no font still in use is
        ' freed.
        If pvButton_Font IsNot Me.Font AndAlso pvButton_Font IsNot Friend_Index_Button.Font Then pvButton_Font.Dispose()
        If pvImage_Font IsNot Me.Font AndAlso pvImage_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()

        '表示が必要な場合にはボタンを表示する
        Select Case dtIndex(pvIndex_Entry - 1).Status
            ' Text is rebuilt only for these statuses. The lines are joined with vbCrLf.
            Case "A", "D", "H"
                '===============================================================
                'フォームのボタンメッセージの設定
                '　機能概要：ボタンのテキストメッセージの設定
                '　Indexのデータはフォルダー、ファイル、又は非表示の表示項目設定に
                '　より作成されたデータを表示する
                '===============================================================
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 _
                                            & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text _
                                                        & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 _
                                                & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text _
                                                        & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text _
                                                        & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 _
                                                & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text _
                                                        & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text _
                                                        & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
            Case Else
                ' Any other status skips the colour and icon steps as well.
                Exit Sub
        End Select
        '===============================================================
        'フォームのボタン色の設定
        '　機能概要：ボタンの背景色とテキスト色の設定
        '　Indexの状態、アカウントの状態により設定する
        '===============================================================
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                ' Color_Mode "N" picks option colours by ID: folder colours for "F", shortcut
                ' colours for "L", file colours otherwise. "S" uses the record's own ARGB values.
                ' Any other Color_Mode keeps the current colours.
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
                        ' Arguments are alpha, red, green, blue in that order. Color.FromArgb
                        ' throws ArgumentException if any stored component is outside 0 to 255.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                                            dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                                            dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                                            dtIndex(pvIndex_Entry - 1).Colro_B_B_No)

                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                                            dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                                            dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                                            dtIndex(pvIndex_Entry - 1).Colro_F_B_No)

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
        '===============================================================
        'フォームのイメージボタン表示物の設定
        '　機能概要：イメージボタンの表示物（アイコン他）の設定
        '　表示物は右クリックメニュー変更で対応
        '　Indexのデータはフォルダー、ファイル、又は非表示の表示項目設定に
        '　により作成されたデータを表示する
        '===============================================================
        pvIcon_Number = dtIndex(pvIndex_Entry - 1).Image_Number
        ' Precedence is check mark first, then the deleted-status image, then the record's own
        ' icon. A checked deleted entry therefore still shows the check image.
        Select Case dtIndex(pvIndex_Entry - 1).Check     'Checkマークが存在すればチェックマークを表示する
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                    Case Else
                        ' "A", "F", "I" and "P" select dtIcon_ABC, dtIcon_Folder, dtImage or
                        ' dtParg_Icon. Any other Image_ID clears the background image.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "A"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvIcon_Number - 1).Image
                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvIcon_Number - 1).Image
                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = dtImage(pvIcon_Number - 1).Image
                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvIcon_Number - 1).Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The click is delegated so the "E" command can reach the same logic through PerformClick.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Friend_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Acts on the record by status and ID. A folder ("F") is handed to the main filer and returns
    ''' early without a close request. Every other path ends with
    ''' Friend_Public_Sub_Index_Close_Reqest, including launch failures, deleted entries, other
    ''' statuses and IDs with no action.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        '====================================================================================
        '　機能概要：コマンドメニュー処理
        '　　ボタンクリック時に以下の処理をする
        '　・処理対象ID＝ディレクトリの場合　Main_Menu_DirをコントロールしFORM表示し
        '       選択された項目に対する処理を行う
        '　・処理対象ID＝ファイルの場合　ファイルの実行処理を行う
        '　・処理対象ID＝LINK（ショートカット）の場合　Main_Mneu_LINKをコントロ
        '          ールしFORMを表示選択されたショートカットに対する処理を行う
        '　・処理対象ID＝内部の場合　Main_Menu_Dirをコントロールし選択されたフ
        '          表示内部対象Noに対する処理を行う
        '====================================================================================

        'クリック時にファイルアクセスする

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' The folder is passed to the main filer through the shared drop variables
                        ' (status "N", mode "P", entry 1, path) before the main form's drag-drop
                        ' routine reads them. The path is then added to history.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Friend_Module_History_Data_Update()
                        Exit Sub

                    Case "L"
                        Try
                            ' Process.Start opens the shortcut path through the shell. History is
                            ' updated only when the start succeeds, because an exception jumps
                            ' past the next two lines.
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_History_Data_Update()

                        Catch ex As Exception
                            ' The warning is positioned relative to this form (same top, 100
                            ' pixels right) and is 350 pixels wide before Friend_Short_Msg_Control
                            ' shows it.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" _
                                        & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' For Image_ID "P", Image_Number doubles as the one-based
                                ' dtParg_Icon entry whose Path is the program to run. The file
                                ' path is wrapped in double quotes so a path containing spaces
                                ' arrives as one argument.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" _
                                        & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Any other Image_ID opens the path with Explorer.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" _
                                        & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select

            Case "D"
                ' A deleted record is never launched. Only a 300-pixel-wide warning is shown, and
                ' the close request still follows.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" _
                            & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case Else
        End Select

        '=======================================================
        'フォームの終了処理
        'インデックスの実行が終わったのでクローズボックスへ要求を出す
        '=======================================================
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub


    ''' <summary>
    ''' Toggles Check between "C" and a single space, then copies the same value into the
    ''' dtFolder_Data_Dmy record at this entry's one-based Folder_Entry so both lists agree.
    ''' Redrawing then shows the check image or, after unchecking, the deleted or Image_ID icon.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim pvFolder_Entry As Integer
        'Checkマークのセットとリセット
        'チェックマークがついている場合にはチェックマークを消す
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        pvFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(pvFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Friend_Image_SetUP()

    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' A right-click on the image button is passed to the main form's handler. Left clicks go
        ' through the Click handler instead.
        If e.Button = MouseButtons.Right Then

            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Only the right button opens the file menu here. A left click still raises Click.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Shows a file menu for the entry and runs the choice. dtFile_Call_Reqest is reset first, so
    ''' an ID other than "P" or "F" leaves it empty and the second Select does nothing. ID, file
    ''' name and paths are read from dtFolder_Data_Dmy through Folder_Entry rather than from
    ''' dtIndex.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim r As DialogResult
        Dim pvProcess_Info As New System.Diagnostics.ProcessStartInfo

        dtFile_Call_Reqest = ""
        '    '   注意：
        '    '   フォームを起動した後のRegistryへのアクセスは、コントロール
        '    '   の競合を招くので設定を行ってはいけない
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "P"
                ' The Registry read sets drCooperation_Entry. The item count passed to the menu is
                ' 8 when that value is above zero and 7 otherwise, while all eight texts are
                ' always filled.
                Friend_Module_Registry_Sub_Cooperation_Input()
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

                ' The menu runs as a modal dialog and leaves its choice in dtLeft_Form_Select. The
                ' cases line up with the dtLeft_Form_Menu index plus one: picking "folder delete"
                ' at index 3 arrives as 4 and becomes "Delete".
                r = Friend_Left_Menu_Form.ShowDialog()
                ' Presetting "Skip" means values 0, 1 or any unlisted value end as "Skip", which
                ' matches no case in the action Select below.
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case 0, 1
                        'フォームを閉じただけの場合はクローズ処理に入る
                    Case 2
                        dtFile_Call_Reqest = "New Filer"
                    Case 3
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select

            ' The file menu has five items and no preset, so choices 0 and 1 leave the request
            ' empty, which also matches no action.
            Case "F"
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250

                r = Friend_Left_Menu_Form.ShowDialog()
                Select Case dtLeft_Form_Select
                    Case 0, 1

                    Case 2
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                End Select

            Case Else

        End Select

        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved to the Registry through dtOption_Folder_02, then a new
                ' copy of the program is started from dcProgram_Home_Dir with the arguments "2
                ' REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Friend_Module_Registry_Sub_Folder_Save()
                pvProcess_Info.FileName =
                                        dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pvProcess_Info.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(pvProcess_Info)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" _
                                & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    ' "Goto Filer" opens the dtIndex path in Explorer, while "New Filer" uses the
                    ' dtFolder_Data_Dmy path.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" _
                            & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                If dtFile_Call_Reqest = "ReName" Then
                    ' The rename dialog is placed over this entry using the record geometry. An
                    ' empty dtFile_ReName_File_Name on return ends the request before any file
                    ' access.
                    dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                    dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                    dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                    dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                    r = Friend_Menu_ReName_Form.ShowDialog()
                    If dtFile_ReName_File_Name = "" Then
                        dtFile_Call_Reqest = "SKIP"
                        Exit Sub
                    End If
                End If
                If dtFile_Call_Reqest = "Paste" Then
                    ' Paste targets the folder path of this entry's dtFolder_Data_Dmy record.
                    dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End If
                ' The file operation itself runs in the modal Friend_File_Access_Form. A
                ' dtFile_IO_Status of "N" afterwards shows a confirmation carrying the request's
                ' message text.
                r = Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg _
                                & vbCrLf & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' After Delete, ReName or Paste, the main filer is pointed at dtFolder_Call_Path
                ' through the same drop variables the folder click uses. Copy and Cut skip this
                ' step.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1

                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
        End Select

    End Sub


End Class
