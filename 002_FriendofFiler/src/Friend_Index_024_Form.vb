''' <summary>
''' Shows one index tab window bound to one entry of the shared dtIndex array, where
''' dtIndex_Form_024_Entry is 1-based, so entry 1 reads dtIndex(0). A caller first sets the shared
''' dtIndex_Form_024_Entry and dtIndex_Form_024_Mode values, then either loads the form or calls
''' Friend_Index_024_Control, and both copy those values into the private fields that every later
''' handler reads. Friend_Image_SetUP builds the button label, colours and icon from the entry. A
''' left click on the index button opens the target through the main filer, the shell or a program,
''' and a right click runs a menu dialog whose choice is dispatched to the file-access and rename
''' forms through shared dt* variables. Clicking the icon button toggles a check mark that is copied
''' into dtFolder_Data_Dmy and then redrawn.
''' </summary>
Public Class Friend_Index_024_Form

    ''' <summary>
    ''' 1-based position of this form's entry in dtIndex; each access subtracts 1.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Last mode letter received from dtIndex_Form_024_Mode; the modes used are C, O, S, R, P, G,
    ''' E, T and Q.
    ''' </summary>
    Private pvIndex_Mode As Char

    '**********************************************************************************
    '   (概略)  Friend Index Load処理                                                 *
    '                                                                                *
    '**********************************************************************************
    Private Sub Friend_Index_024_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The shared values are copied into fields so that later click handlers still use this
        ' form's entry after a caller sets the shared values for another form.
        pvIndex_Entry = dtIndex_Form_024_Entry
        pvIndex_Mode = dtIndex_Form_024_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Position and size are restored from the entry; with entry 3, all four values come from
        ' dtIndex(2).
        Me.Top = CInt(dtIndex(pvIndex_Entry - 1).Top)
        Me.Left = CInt(dtIndex(pvIndex_Entry - 1).Left)
        Me.Width = CInt(dtIndex(pvIndex_Entry - 1).Width)
        Me.Height = CInt(dtIndex(pvIndex_Entry - 1).Height)

        ' The process ID in the caption lets windows from separate running instances be told
        ' apart.
        Me.Text = "Friend_of_Filer_Index_024(" & dtProgram_Process_ID & ")"

        ' The label, colours and icon must be built before the mode step, because that step can
        ' narrow the window to 24 pixels.
        Call Friend_Image_SetUP()
        '
        '   処理モードで初期処理を選択(クローズ、オープン）
        '
        Select Case pvIndex_Mode
            ' Closed mode keeps only a 24-pixel strip and records "C" in the entry; the stored
            ' Width is left unchanged, so a later "O" command can restore the full width.
            Case Is = "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"

            Case Is = "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"

        End Select

    End Sub

    '**********************************************************************************
    '   (概略)　Friend Index制御処理                                                   *
    '                                                                                *
    '**********************************************************************************
    Public Sub Friend_Index_024_Control()

        ' External command entry point. The caller sets the shared entry and mode first, and the
        ' geometry is then reloaded from the entry before the mode is acted on.
        pvIndex_Entry = dtIndex_Form_024_Entry
        pvIndex_Mode = dtIndex_Form_024_Mode

        Me.Top = CInt(dtIndex(pvIndex_Entry - 1).Top)
        Me.Left = CInt(dtIndex(pvIndex_Entry - 1).Left)
        Me.Width = CInt(dtIndex(pvIndex_Entry - 1).Width)
        Me.Height = CInt(dtIndex(pvIndex_Entry - 1).Height)

        Select Case pvIndex_Mode
            ' Open mode widens the window back to the width saved in the entry and marks the entry
            ' open.
            Case Is = "O"
                Me.Width = CInt(dtIndex(pvIndex_Entry - 1).Width)
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' Selected mode changes only the button colours; the next Friend_Image_SetUP call
            ' restores the normal colours.
            Case Is = "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' Refresh mode rebuilds the label, colours and icon after the entry data has changed.
            Case Is = "R"
                Call Friend_Image_SetUP()

            ' PerformClick raises the icon button's Click handler, so this toggles the check mark
            ' exactly as a user click does.
            Case Is = "P"
                Friend_Index_Image_Button.PerformClick()

            ' Runs the same right-click menu that a right mouse press on the index button opens.
            Case Is = "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()

            ' The entry is marked open before the simulated click, because the click handler can
            ' close the index.
            Case Is = "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            ' Close is followed by Dispose, so this instance cannot be shown again and a new form
            ' has to be created.
            Case Is = "T"
                Me.Close()
                Me.Dispose()

            ' For Q, and for any letter not listed, only the entry and geometry reload above take
            ' effect.
            Case Is = "Q"

        End Select

    End Sub


    '**********************************************************************************
    '   (概略) イメージボタンの画像セットアップ                                        *
    '                                                                                *
    '   Call Friend_Image_SetUP()                                                    *
    '                                                                                *
    '**********************************************************************************
    Private Sub Friend_Image_SetUP()

        Dim zButton_Font As Drawing.Font
        Dim zImage_Font As Drawing.Font

        Dim zImage_Entry As Integer

        ' The current fonts are kept so that they can be disposed once replacement fonts have been
        ' assigned.
        zButton_Font = Friend_Index_Button.Font
        zImage_Font = Friend_Index_Image_Button.Font

        ' Option 0, 1 or 2 selects a bold size of 9, 9.5 or 10 points.
        Select Case dtOption_Select_25
            Case Is = 0
                Friend_Index_Button.Font = New System.Drawing.Font(zButton_Font.FontFamily, 9, FontStyle.Bold)

            Case Is = 1
                Friend_Index_Button.Font = New System.Drawing.Font(zButton_Font.FontFamily, 9.5, FontStyle.Bold)

            Case Is = 2
                Friend_Index_Button.Font = New System.Drawing.Font(zButton_Font.FontFamily, 10, FontStyle.Bold)

            Case Else
                ' An out-of-range option is written back to the shared setting as 0, so later
                ' calls also use 9 points.
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New System.Drawing.Font(zButton_Font.FontFamily, 9, FontStyle.Bold)

        End Select

        Friend_Index_Image_Button.Font = New System.Drawing.Font(zImage_Font.FontFamily, 7.25)
        ' The old font is disposed only when it is neither the form's own Font object, which the
        ' controls may share, nor still the one assigned to the control.
        If zButton_Font IsNot Me.Font AndAlso zButton_Font IsNot Friend_Index_Button.Font Then zButton_Font.Dispose()
        If zImage_Font IsNot Me.Font AndAlso zImage_Font IsNot Friend_Index_Image_Button.Font Then zImage_Font.Dispose()

        ' Only the Status values A, H and D get a label; any other status leaves through Exit Sub,
        ' so the previous text, colours and icon stay on screen.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A", "H", "D"

                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    ' Type F shows only the first line of text.
                    Case Is = "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01

                    ' Type S shows two lines and adds Button_04 as a third line when Fuka_Line is
                    ' "Y"; any value other than "Y" adds nothing.
                    Case Is = "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + Chr(13) + Chr(10) +
                                                   dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + Chr(13) + Chr(10) +
                                                           dtIndex(pvIndex_Entry - 1).Button_04
                        End Select

                    ' Example for type M: with Comment_Line "Y" and Fuka_Line "Y", the label is
                    ' Button_01, Button_02, Button_03 and Button_04, each on its own line joined
                    ' by CR+LF.
                    Case Is = "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + Chr(13) + Chr(10) +
                                                   dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + Chr(13) + Chr(10) +
                                                           dtIndex(pvIndex_Entry - 1).Button_03

                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + Chr(13) + Chr(10) +
                                                           dtIndex(pvIndex_Entry - 1).Button_04
                        End Select

                    ' Type L builds the label by the same steps as type M.
                    Case Is = "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + Chr(13) + Chr(10) +
                                                   dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + Chr(13) + Chr(10) +
                                                           dtIndex(pvIndex_Entry - 1).Button_03

                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + Chr(13) + Chr(10) +
                                                           dtIndex(pvIndex_Entry - 1).Button_04
                        End Select

                End Select

            Case Else
                Exit Sub

        End Select

        '
        '       ＩＤカラー　ボタンカラー処理
        '
        Select Case dtIndex(pvIndex_Entry - 1).Status

            Case Is = "A"

                ' For active entries, Color_Mode "N" picks theme colours by ID, while "S" uses the
                ' ARGB bytes stored in the entry itself.
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                    Case Is = "N"      '通常カラー

                        Select Case dtIndex(pvIndex_Entry - 1).ID

                            Case Is = "F"
                                Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font

                            ' ID L uses the shortcut-button colours, and IDs other than F and L
                            ' use the file colours.
                            Case Is = "L"
                                Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                            Case Else
                                Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font

                        End Select

                    Case Is = "S"      '個別　設定カラー
                        ' Color.FromArgb takes alpha, red, green and blue in that order and throws
                        ' if any stored value is outside 0 to 255.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                                                       dtIndex(pvIndex_Entry - 1).Colro_F_B_No)

                End Select

            Case Is = "H"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

            Case Is = "D"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

            Case Else    '   エラー状態
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

        End Select

        ' Image_Number is 1-based, like the entry number, and indexes whichever icon table
        ' Image_ID selects.
        zImage_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
        ' The icon is chosen in priority order: a check mark first, then the deleted-status icon,
        ' then the entry's own image.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case Is = "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(9)   '(Ico_Index_Check)
                Exit Sub
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "D"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(7)   '(Ico_Index_Ng)
                Exit Sub
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
            Case Is = "A"
                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(zImage_Entry - 1).Image

            Case Is = "F"
                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(zImage_Entry - 1).Image

            Case Is = "I"
                Friend_Index_Image_Button.BackgroundImage = dtImage(zImage_Entry - 1).Image

            Case Is = "P"
                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(zImage_Entry - 1).Image

            Case Else
                Friend_Index_Image_Button.BackgroundImage = Nothing

        End Select

    End Sub

    '**********************************************************************************
    '   (概略) インデックスボタンCH Click(Index Revo)                                  *
    '                                                                                *
    '   Call Friend_Index_Button_Click_Proc_Menu                                     *
    '                                                                                *
    '**********************************************************************************
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        ' A click, whether from the user or from PerformClick, goes through the same procedure.
        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub

    '**********************************************************************************
    '   (概略) インデックスCH Click プロシージャ(Index Revo)                           *
    '                                                                                *
    '**********************************************************************************
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        ' Active and held entries are opened by ID, a deleted entry only shows a notice, and other
        ' statuses do nothing before the index close request.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case Is = "F"
                        ' Folder entries are passed to the main form's drag-drop routine with
                        ' status N, mode P and entry 1, so the main filer shows this path.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Leaving here skips the index close request at the end, so opening a
                        ' folder leaves the index displayed.
                        Exit Sub

                    Case Is = "L"

                        Try
                            ' Shortcut entries start the stored path directly, and the path is
                            ' recorded in history only when the start does not throw.
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()

                        Catch  ex As Exception
                            ' A failed start shows a short message 100 pixels to the right of this
                            ' window; the position is converted to Short, as the message form's
                            ' values use that type.
                            dtShort_Mag_Top = CShort(Me.Top)
                            dtShort_Msg_Left = CShort(Me.Left + 100)
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) +
                                          "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try

                    Case Is = "D"     '影

                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case Is = "P"
                                ' The entry's Image_Number is also used as the 1-based number of
                                ' the program in dtParg_Icon, and it is stored in
                                ' dtParg_Icon_Entry.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number

                                Try
                                    ' The program is started with the entry path wrapped in double
                                    ' quotes, so a path that contains spaces reaches it as one
                                    ' argument.
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path,
                                                                     """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch  ex As Exception
                                    dtShort_Mag_Top = CShort(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + 100)
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) +
                                                  "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                            Case Else
                                Try
                                    ' Without an assigned program, Explorer is started with the
                                    ' entry path as its argument.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch  ex As Exception
                                    dtShort_Mag_Top = CShort(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + 100)
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) +
                                                  "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                        End Select

                End Select

            ' A deleted entry is not opened; a 300-pixel notice is shown instead.
            Case Is = "D"
                dtShort_Mag_Top = CShort(Me.Top)
                dtShort_Msg_Left = CShort(Me.Left + 100)
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) +
                              "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' Every path through this procedure except the folder case asks the main form to close the
        ' index afterwards.
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    '**********************************************************************************
    '   (概略)　イメージボタンクリック。チェックマーク処理                            *
    '                                                                                *
    '   Call Friend_Image_SetUP()                                                    *
    '                                                                                *
    '**********************************************************************************
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim zFolder_Entry As Integer

        ' The check flag alternates between "C" and a single space.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        '
        '   dtFolder_Data_Dmy のチェックマーク更新
        '
        zFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The same flag is copied into the folder list row named by the entry's 1-based
        ' Folder_Entry, so both lists stay in step.
        dtFolder_Data_Dmy(zFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        '
        Call Friend_Image_SetUP()

    End Sub
    '**********************************************************************************
    '   (概略)　イメージボタンマウスダウン処理                                        *
    '                                                                                *
    '   右Bottunは、左メニューViewの呼び出し                                         *
    '                                                                                *
    '**********************************************************************************
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only a right press is handled; it hands control to the main form's left-button routine.
        Select Case e.Button
            Case Is = Windows.Forms.MouseButtons.Right
                Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        End Select

    End Sub

    '**********************************************************************************
    '   (概略)　インデックスボタン マウスダウン処理                                    *
    '                                                                                *
    '  右クリック(サブメニュー)                                                       *
    '                                                                                *
    '**********************************************************************************
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        ' A right press opens the menu; left clicks are handled by the Click event.
        Select Case e.Button
            Case Is = MouseButtons.Right
                Call Friend_Index_Button_MouseDown_Sub_Proc()

        End Select

    End Sub

    '**********************************************************************************
    '   (概略)　インデックスボタン マウスダウン（右クリック)処理                      *
    '                                                                                *
    '  右クリック(サブメニュー)                                                       *
    '                                                                                *
    '  dtFile_Call_Reqest　= ブランク：メインへのCallデータ                          *
    '                   新たな処理：サブ処理                                         *
    '  サブメニュー選択で新たなサブメニューを表示                                    *
    '                                                                                *
    '**********************************************************************************
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        ' The start information is used only by the "New Filer" action.
        Dim zProcessStartInfo As New System.Diagnostics.ProcessStartInfo
        Dim zSelect_Menu_Entry As Short

        ' The request is cleared, so if no menu is shown or no option is picked, the dispatch
        ' below falls through to Case Else and nothing happens.
        dtFile_Call_Reqest = ""

        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The menu type is taken from the folder list row rather than from dtIndex: "P" gets the
        ' folder menu, "F" gets the file menu, and any other ID gets no menu.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            Case Is = "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()       '新規ファイラー協調性メニュー設定

                ' With a cooperation entry present, eight items are offered, including paste;
                ' otherwise seven are offered and the paste item is left out.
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

                dtLeft_Form_Req_Top = CShort(Me.Top)
                dtLeft_Form_Req_Left = CShort(Me.Left + 250)

                ' ShowDialog blocks until the menu closes and returns the choice in
                ' dtLeft_Form_Select, which is 1-based: 1 is the first item (close), so 2 maps to
                ' dtLeft_Form_Menu(1).
                Call Friend_Left_Menu_Form.ShowDialog()


                ' "Skip" matches no dispatch case, so choices 0 and 1 end without action.
                dtFile_Call_Reqest = "Skip"

                zSelect_Menu_Entry = dtLeft_Form_Select
                Select Case zSelect_Menu_Entry
                    Case Is = 0, 1
                        ''   無処理
                    Case Is = 2
                        dtFile_Call_Reqest = "New Filer"
                    Case Is = 3
                        dtFile_Call_Reqest = "Goto Filer"
                    Case Is = 4
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case Is = 5
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case Is = 6
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case Is = 7
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case Is = 8
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"

                End Select

            Case Is = "F"     '影

                ' The file menu has five items, so selections 2 to 5 map to delete, copy, rename
                ' and cut.
                dtLeft_Form_Req_Menu_Entry = 5

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

                dtLeft_Form_Req_Top = CShort(Me.Top)
                dtLeft_Form_Req_Left = CShort(Me.Left + 250)

                Call Friend_Left_Menu_Form.ShowDialog()

                zSelect_Menu_Entry = dtLeft_Form_Select

                Select Case zSelect_Menu_Entry

                    Case Is = 2
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case Is = 3
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case Is = 4
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case Is = 5
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"

                    ' Any other selection leaves the request empty, and the dispatch does nothing.
                    Case Else
                        ''無処理

                End Select

        End Select

        '
        '       右クリック取得項目毎に処理分岐 
        '
        Select Case dtFile_Call_Reqest
            Case Is = "New Filer"       '新規ファセットの開設
                '
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                zProcessStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                ' The new instance is started from the program's home directory with the fixed
                ' arguments "2 REG".
                zProcessStartInfo.Arguments = "2 REG"

                Try
                    System.Diagnostics.Process.Start(zProcessStartInfo)
                Catch exc As Exception
                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) +
                                  "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case Is = "Goto Filer"     '「エクスプローラー」起動
                '
                Try
                    ' Explorer receives the dtIndex path, while the other actions use the folder
                    ' list row's path.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch exc As Exception
                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) +
                                  "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case Is = "Delete", "Paste", "ReName", "Copy", "Cut"     '

                Select Case dtFile_Call_Reqest
                    Case Is = "ReName"
                        ''名前変更 対象ファイル入力 その他
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Call Friend_Menu_ReName_Form.ShowDialog()
                        ' An empty file name after the dialog cancels the rename before the
                        ' file-access dialog runs.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If

                    Case Is = "Paste"
                        ''貼り付け（貼り付け先ディレクトリの設定）
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                End Select

                ' The file-access dialog carries out the request held in dtFile_Call_Reqest and
                ' reports its result in dtFile_IO_Status.
                Call Friend_File_Access_Form.ShowDialog()

                ' A success message is shown only when the status is "N", and it includes the
                ' action's label.
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" + dtFile_Call_Reqest_Msg + Chr(13) + Chr(10) +
                    "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If

                Select Case dtFile_Call_Reqest
                    ' Copy and cut leave the displayed folder unchanged, so only delete, rename
                    ' and paste refresh the main filer.
                    Case Is = "Copy", "Cut", "SKIP"
                        ''ドラッグ＆ドロップ再表示は不要

                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        ' The refresh uses dtFolder_Call_Path through the same drag-drop routine
                        ' that the folder click uses.
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                End Select

            ' "Skip", an empty request, and any other value reach this case and do nothing.
            Case Else


        End Select

    End Sub

End Class
