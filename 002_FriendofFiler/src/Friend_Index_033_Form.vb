''' <summary>
''' Shows one slot of the shared dtIndex table as a small form with two buttons: a text button and
''' an image button that carries the check mark. The caller puts a 1-based entry number and a
''' one-letter mode in dtIndex_Form_033_Entry and dtIndex_Form_033_Mode, then shows the form (Load)
''' or calls Friend_Index_033_Control on a loaded one. Both copy those globals into fields, place
''' the form at the entry's stored bounds, and act on the mode. Friend_Image_SetUP rebuilds the
''' text, colours and picture from the entry's status and type fields. A click either opens the
''' entry through the main filer or Process.Start, or toggles the check; a right-click fills the
''' shared left-menu globals and shows modal menu, rename and file-access forms. All of these
''' exchange their requests and results through global variables.
''' </summary>
Public Class Friend_Index_033_Form

    ''' <summary>
    ''' 1-based number of the dtIndex slot this form shows, so every access reads
    ''' dtIndex(pvIndex_Entry - 1); for example, entry 1 is dtIndex(0).
    ''' </summary>
    Private pvIndex_Entry As Integer        'インデックスエントリー
    Private pvIndex_Mode As Char            'インデックスモード

    Private Sub Friend_Index_033_Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Copied once here so that later click handlers keep using this slot even if the shared
        ' globals are changed for another index form.
        pvIndex_Entry = dtIndex_Form_033_Entry
        pvIndex_Mode = dtIndex_Form_033_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The form takes the bounds stored in the entry, so the entry's Top/Left/Width/Height must
        ' be filled in before the form is shown.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Me.Text = "Friend_of_Filer_Index_033(" & dtProgram_Process_ID & ")"

        ' Runs before the mode switch so text and colours are in place before a close mode narrows
        ' the form.
        Friend_Image_SetUP()

        '--- モード別処理 ---
        Select Case pvIndex_Mode

            '--- クローズ ---
            Case "C"
                ' Close mode leaves a 24-pixel strip visible and records "C" in the entry; a later
                ' Control call restores the full width from the entry.
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"

            '--- オープン ---
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"

        End Select

    End Sub


    ''' <summary>
    ''' Public entry point for driving an already loaded form. It re-reads both globals, so the same
    ''' form can be pointed at a different slot before the mode is applied.
    ''' </summary>
    Public Sub Friend_Index_033_Control()

        pvIndex_Entry = dtIndex_Form_033_Entry
        pvIndex_Mode = dtIndex_Form_033_Mode

        '--- フォーム位置設定 ---
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        ' Bounds are reset for every mode, so any Control call widens a form that Load had
        ' narrowed to 24 pixels.
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode

            '--- オープン ---
            Case "O"
                ' Width was already restored above; this mainly records the open state in the
                ' entry.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' Selection highlight. It lasts only until the next Friend_Image_SetUP, which sets the
            ' status colours again.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            '--- リフレッシュ ---
            Case "R"
                Friend_Image_SetUP()

            '--- 強制実行 ---
            Case "P"
                ' Simulates a click on the image button, which toggles the check flag exactly as a
                ' user click would.
                Friend_Index_Image_Button.PerformClick()

            Case "G"
                ' Opens the right-click menu without a mouse event.
                Friend_Index_Button_MouseDown_Sub_Proc()

            Case "E"
                ' The mode is marked open before the simulated click, because the click runs the
                ' same path as a user click and may request the index close.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            Case "T"
                ' After Dispose this instance cannot be shown again; the caller needs a new form
                ' instance.
                Me.Close()
                Me.Dispose()

            ' Accepted mode that does nothing, so it changes only the bounds set above.
            Case "Q"

        End Select

    End Sub

    '==== インデックスの現在状態によってイメージをセットアップ ====
    Private Sub Friend_Image_SetUP()

        ' 1-based number into whichever icon table Image_ID selects.
        Dim pvImage_Number As Integer               'イメージナンバー
        Dim Temporary_Font As Font
        Dim Temporary_Font_Image As Font        'フォント

        ' The old fonts are kept so they can be disposed after the new ones are assigned.
        Temporary_Font = Friend_Index_Button.Font                       'フォントを保存
        Temporary_Font_Image = Friend_Index_Image_Button.Font

        '--- オプションの文字の大きさ設定
        Select Case dtOption_Select_25
            ' Option 0, 1 and 2 map to 9, 9.5 and 10 point bold.
            Case 0
                Friend_Index_Button.Font = New Font(Temporary_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(Temporary_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(Temporary_Font.FontFamily, 10, FontStyle.Bold)
            ' An out-of-range option is written back as 0, so the shared setting is corrected as
            ' well as the font.
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(Temporary_Font.FontFamily, 9, FontStyle.Bold)
        End Select

        Friend_Index_Image_Button.Font = New Font(Temporary_Font_Image.FontFamily, 7.25)
        ' The old font is disposed only if it is neither the form's own font, which controls may
        ' share, nor the font just assigned; disposing a font still in use would break drawing.
        If Temporary_Font IsNot Me.Font AndAlso Temporary_Font IsNot Friend_Index_Button.Font Then Temporary_Font.Dispose()
        If Temporary_Font_Image IsNot Me.Font AndAlso Temporary_Font_Image IsNot Friend_Index_Image_Button.Font Then Temporary_Font_Image.Dispose()

        '--- ボタンテキストセットアップ
        Select Case dtIndex(pvIndex_Entry - 1).Status

            ' Only active, deleted and held entries are drawn. Any other status leaves at the Case
            ' Else below, so text, colours and image keep their previous values.
            Case "A", "D", "H"
                '--- インデックスの種類で処理 ---
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type

                    ' A file entry shows a single line.
                    Case "F"
                        '--- ファイル有り
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01

                    ' Two lines, plus Button_04 as a third line when Fuka_Line is "Y".
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                    dtIndex(pvIndex_Entry - 1).Button_02

                        If dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                       dtIndex(pvIndex_Entry - 1).Button_04
                        End If

                    ' Up to four lines. With both flags "Y" the text is Button_01/02/03/04; with
                    ' only Fuka_Line "Y" it is 01/02/04. Any Index_Type not listed keeps its old
                    ' text.
                    Case "M"
                        '--- 通常メニュー
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                   dtIndex(pvIndex_Entry - 1).Button_02

                        If dtIndex(pvIndex_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                       dtIndex(pvIndex_Entry - 1).Button_03
                        End If

                        If dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                       dtIndex(pvIndex_Entry - 1).Button_04
                        End If

                    ' Same layout as the "M" type.
                    Case "L"
                        '--- 通常メニュー
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                                   dtIndex(pvIndex_Entry - 1).Button_02

                        If dtIndex(pvIndex_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                       dtIndex(pvIndex_Entry - 1).Button_03
                        End If

                        If dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                                       dtIndex(pvIndex_Entry - 1).Button_04
                        End If

                End Select

            Case Else
                Exit Sub

        End Select

        '--- インデックスの状態別にカラー、ファンク処理 ---
        Select Case dtIndex(pvIndex_Entry - 1).Status

            '--- アクティブインデックスの処理
            Case "A"
                ' "N" uses the option colours chosen by ID; "S" uses the per-entry ARGB values.
                ' Any other Color_Mode leaves the colours as they were.
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                    Case "N"
                        '--- インデックスタイプで処理 ---
                        Select Case dtIndex(pvIndex_Entry - 1).ID
                            ' Colours are chosen by ID, while the text above is chosen by
                            ' Index_Type; the two fields are independent.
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
                        ' Color.FromArgb throws ArgumentException if any stored component lies
                        ' outside 0 to 255.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_B_B_No)

                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                                                        dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                                                        dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                                                        dtIndex(pvIndex_Entry - 1).Colro_F_B_No)

                End Select

            '--- ホールドインデックスの処理
            Case "H"
                ' Held entries use the hold colours whatever their Color_Mode.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

            '--- キル(デリート)インデックスの処理
            Case "D"
                ' Deleted entries use the delete colours.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

            '--- その他のインデックス処理
            Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

        End Select

        ' 1-based, like the entry number; the icon tables below are read at pvImage_Number - 1.
        pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number

        ' Priority order: the check image (ImageList slot 9), then the deleted image (slot 7), and
        ' only then the entry's own icon.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
        Else

            If dtIndex(pvIndex_Entry - 1).Status = "D" Then
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
            Else

                '--- イメージセットアップ ---
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                    ' Image_ID selects the icon table; each table is read at the same 1-based
                    ' pvImage_Number.
                    Case "A"
                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_Number - 1).Image

                    Case "F"
                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvImage_Number - 1).Image

                    Case "I"
                        Friend_Index_Image_Button.BackgroundImage = dtImage(pvImage_Number - 1).Image

                    Case "P"
                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvImage_Number - 1).Image

                    Case Else
                        ' An unknown Image_ID clears the picture rather than keeping the previous
                        ' one.
                        Friend_Index_Image_Button.BackgroundImage = Nothing

                End Select
            End If
        End If

    End Sub

    '==== インデックスボタンクリック処理 ====
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        ' The menu logic is kept in a separate routine so the "E" mode of Friend_Index_033_Control
        ' reaches it through PerformClick.
        Friend_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Acts on the entry by Status, and within active or held entries by ID. The routine ends by
    ''' asking the main form to close the index, except on the folder path, which exits early.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        '--- アクティブ、ホールドの処理
        Select Case dtIndex(pvIndex_Entry - 1).Status


            Case "A", "H"
                '--- インデックスの種類で処理 ---
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' The folder is passed to the main filer as if it had been dropped: status
                        ' "N", mode "P", entry 1. The main form's drag-drop routine then navigates
                        ' to it.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        ' History is recorded only after navigation has been requested.
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Friend_Module_History_Data_Update()
                        ' Leaving here skips the close request at the end, so the index stays open
                        ' after a folder is opened.
                        Exit Sub

                    Case "L"
                        Try
                            ' Process.Start with a bare path lets the shell open the shortcut
                            ' target. History is updated only if the start does not throw.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' Every failure message is placed 100 pixels to the right of this
                            ' form; dtShort_Msg_Width sets the message box width.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                           "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "D"
                        ' An entry whose Image_ID is "P" is opened with the program registered in
                        ' dtParg_Icon; all other entries are opened through Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                            '--- アプリケーションがパージされている時
                            Case "P"
                                ' Image_Number doubles as the 1-based number of the program in
                                ' dtParg_Icon.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The entry path is wrapped in double quotes so a path
                                    ' containing spaces reaches the program as a single argument.
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path,
                                                  """" & dtIndex(pvIndex_Entry - 1).Path & """")

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try
                            Case Else
                                Try
                                    ' Explorer receives the path as its argument.
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                End Select

            '--- デリートだった時の処理
            Case "D"
                ' A deleted entry is never opened; only a warning is shown, and the close request
                ' below still runs.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' Reached after the held, active and deleted cases, but not after the folder case, which
        ' has already exited.
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    '==== インデックスチェックイメージボタンクリック処理 ====
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        ' 1-based number of the slot in dtFolder_Data_Dmy that this index belongs to.
        Dim pvFoldr_Entry As Integer        'フォルダエントリー


        ' The check flag toggles between "C" and a single space.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = Chr(32)
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        pvFoldr_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The new flag is mirrored into the folder data so both tables agree on the check state.
        dtFolder_Data_Dmy(pvFoldr_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        ' Redrawing is needed so the check image at ImageList slot 9 appears or disappears.
        Friend_Image_SetUP()

    End Sub

    '==== インデックスチェックイメージボタンでマウスダウン ====
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        ' A right-click on the image button is handed to the main form's routine instead of
        ' opening this form's menu.
        If e.Button = MouseButtons.Right Then
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If

    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        ' Only the right button opens the menu; a left click is handled by the Click event.
        If e.Button = MouseButtons.Right Then
            Friend_Index_Button_MouseDown_Sub_Proc()
        End If

    End Sub

    ''' <summary>
    ''' Fills the shared left-menu globals, shows Friend_Left_Menu_Form modally, and maps the chosen
    ''' item to a request string in dtFile_Call_Reqest. The second Select then carries out that
    ''' request.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim dcProcess_Start_Info As New ProcessStartInfo

        ' The request is cleared first, so an ID other than "P" or "F" leaves it empty and no
        ' action runs.
        dtFile_Call_Reqest = ""

        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry

        ' The menu is chosen by the ID and file name held in the folder data, not by the index
        ' entry's own ID.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        '--- アイテムID登録上の処理
        Select Case dtFile_Call_Index_ID

            Case "P"

                ' When the cooperation registry read leaves drCooperation_Entry above zero, the
                ' menu shows eight items including paste; otherwise it shows seven and paste is
                ' not offered.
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


                ' The menu opens at this form's top, 250 pixels to the right.
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                ' Set before the selection is read, so a cancel (0) or the close item (1) leaves
                ' "Skip", which matches none of the cases below.
                dtFile_Call_Reqest = "Skip"

                ' Selection numbers run one above the menu array index; for example, choosing menu
                ' item 4 (folder copy) returns 5, which gives "Copy".
                Select Case dtLeft_Form_Select
                    Case 0, 1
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


            Case "F"

                ' File menu with five items. A cancel here leaves the request empty, which also
                ' matches nothing below.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()

                ' The same offset applies: menu item 1 (file delete) returns 2, which gives
                ' "Delete".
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


        End Select

        '--- 右クリックメニューの処理
        Select Case dtFile_Call_Reqest

            Case "New Filer"
                ' The folder path is saved to the registry, and a new instance is then started
                ' with the arguments "2 REG" from the program's home directory.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Friend_Module_Registry_Sub_Folder_Save()
                dcProcess_Start_Info.FileName = dcProgram_Home_Dir & Chr(92) & "Friend_of_Filer.exe"
                dcProcess_Start_Info.Arguments = "2" & Chr(32) & "REG"

                Try
                    Process.Start(dcProcess_Start_Info)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Goto Filer"

                Try
                    ' Explorer is given the index entry's path, while the new-filer case uses the
                    ' folder data path.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Delete", "Copy", "ReName", "Cut", "Paste"

                Select Case dtFile_Call_Reqest

                    Case "ReName"
                        ' The index bounds are passed so the rename form can position itself over
                        ' this index.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                        Friend_Menu_ReName_Form.ShowDialog()

                        ' An empty name after the dialog means the rename was abandoned; leaving
                        ' here also skips the file-access form and the refresh.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If

                    Case "Paste"
                        ' The paste target is the folder of this index's folder-data slot.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                End Select

                ' The modal file-access form performs the chosen operation and reports the outcome
                ' in dtFile_IO_Status.
                Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then                  '--- ファイル操作成功 ---

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf &
                                    "リクエストを実行しました。"

                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If

                ' Copy and cut only stage the files, so no refresh is needed. Delete, rename and
                ' paste refresh the main filer at dtFolder_Call_Path through the same simulated
                ' drop used by a folder click.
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
