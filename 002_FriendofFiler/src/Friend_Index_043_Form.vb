''' <summary>
''' Shows one entry of the shared dtIndex table as a small form with a text button and an image
''' button, placed and sized from that entry's Top, Left, Width and Height. The form load and
''' Friend_Index_043_Control both read the entry number and a mode character from the globals
''' dtIndex_Form_043_Entry and dtIndex_Form_043_Mode, so a caller must set those before showing the
''' form or sending it a command. The entry number is 1-based, and every lookup reads
''' dtIndex(pvIndex_Entry - 1). Friend_Image_SetUP builds the caption, colours and icon from the
''' entry's fields and is run again whenever those fields or the check flag change. A click on the
''' text button opens the entry's target and asks the main form to close the index, the image button
''' toggles a check flag that is copied into dtFolder_Data_Dmy, and a right click opens either the
''' main form's handler or a menu that runs file operations through modal dialogs.
''' </summary>
Public Class Friend_Index_043_Form

    '   FORM Name  : Friend_Index_043_Form
    '   FORM Class : Friend_Index_Button 
    '   Date       : 2024/03/15
    '   VERSION    : Ver 20240315-0000

    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Set from dtIndex_Form_043_Mode together with pvIndex_Entry, which is a 1-based position in
    ''' dtIndex. Both are refreshed on load and on every Control call, so all later handlers act on
    ''' whichever entry was assigned last.
    ''' </summary>
    Private pvIndex_Mode As Char

    '   *** FORM LOAD ***
    Private Sub Friend_Index_043_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The entry is 1-based: an entry of 3 makes every lookup below read dtIndex(2). It must be
        ' assigned before Friend_Image_SetUP runs, because that method indexes dtIndex with it.
        pvIndex_Entry = dtIndex_Form_043_Entry
        pvIndex_Mode = dtIndex_Form_043_Mode
        Me.ForeColor = dtOption_Color_Form_Font                                         'フォームの文字色
        Me.BackColor = dtOption_Color_Form_Color                                        'フォームの背景色
        Me.Top = dtIndex(pvIndex_Entry - 1).Top                                         'フォームの開始位置（ 上 ）
        Me.Left = dtIndex(pvIndex_Entry - 1).Left                                       'フォームの開始位置（ 左 ）
        Me.Width = dtIndex(pvIndex_Entry - 1).Width                                     'フォームの開始位置（ 幅 ）
        Me.Height = dtIndex(pvIndex_Entry - 1).Height                                   'フォームの開始位置（ 高さ ）
        ' The caption carries dtProgram_Process_ID, so index forms from different running
        ' instances have different titles.
        Me.Text = "Friend_of_Filer_Index_043(" & dtProgram_Process_ID & ")"             'フォームのキャプション
        Call Friend_Image_SetUP()
        ' Only "C" and "O" change anything on load. "C" narrows the form to 24 pixels and stores
        ' "C" in the entry's Mode, "O" stores "O", and any other mode leaves the entry's Mode as
        ' it was.
        Select Case pvIndex_Mode
            Case "C"                                                                              'Onboot Schedule Start & Closed
                Me.Width = 24                                                                     'フォームの開始時サイズ（ 最小化 ）
                dtIndex(pvIndex_Entry - 1).Mode = "C"                                             'Close_Reqest !
            Case "O"                                                                              'Open_Reqest non Operation
                dtIndex(pvIndex_Entry - 1).Mode = "O"                                             'Non Operation !
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Entry point for commands sent from outside the form. The caller first sets
    ''' dtIndex_Form_043_Entry and dtIndex_Form_043_Mode, and this method re-reads them so that the
    ''' form follows the current entry. Geometry is reapplied from the entry before the mode is
    ''' dispatched, which undoes the 24-pixel width set by mode "C" at load.
    ''' </summary>
    Public Sub Friend_Index_043_Control()
        pvIndex_Entry = dtIndex_Form_043_Entry
        pvIndex_Mode = dtIndex_Form_043_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top                                         'フォームの開始位置（ 上 ）
        Me.Left = dtIndex(pvIndex_Entry - 1).Left                                       'フォームの開始位置（ 左 ）
        Me.Width = dtIndex(pvIndex_Entry - 1).Width                                     'フォームの開始位置（ 幅 ）
        Me.Height = dtIndex(pvIndex_Entry - 1).Height                                   'フォームの開始位置（ 高さ ）
        ' One character per command: O open, S highlight, R redraw, P click the image button, G
        ' open the right-click menu, E click the text button, T close, Q no action. Any unlisted
        ' character does nothing beyond the geometry above.
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width                             'レーン解除
                ' Stores "O" in the entry so that code reading dtIndex sees the index as open.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Exit Select
            Case "S"                                                                    ' フォーカス表示
                ' The highlight colours are set only on the control and are not stored in the
                ' entry, so a later "R" command (Friend_Image_SetUP) replaces them with the status
                ' colours.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
                Exit Select
            Case "R"
                Call Friend_Image_SetUP()                                               '   　リレーション     Control (Form to Form）
                Exit Select
            Case "P"
                ' Has the same effect as a user click: the check flag toggles, is copied to the
                ' folder data, and the icon is redrawn.
                Call Friend_Index_Image_Button.PerformClick()                           '   　クリック
                Exit Select
            Case "G"
                ' Opens the same menu as a right click on the text button, without any mouse
                ' event.
                Call Friend_Index_Button_MouseDown_Sub_Proc()                           '   　サブメニュー起動　
                Exit Select
            Case "E"
                ' Mode is reset to "O" before the simulated click, because the click handler ends
                ' by sending a close request for the index to the main form.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()                                  '   　クリック
                Exit Select
            Case "T"
                ' Dispose runs after Close and releases the form's controls, so no command may
                ' follow "T" on this instance.
                Me.Close()                                                               '   　クローズ
                Me.Dispose()                                                             '   　リソース解放
                Exit Select
            Case "Q"
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: fonts first, then the caption from the entry's text fields, then the
    ''' status colours, and last the icon. It reads only dtIndex and the option globals, so calling
    ''' it again redraws the form from current data.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim w_Font As Font
        Dim w_Font_Image As Font
        Dim w_Color As Integer

        ' The current fonts are kept so that they can be disposed once the buttons have new Font
        ' objects.
        w_Font = Friend_Index_Button.Font
        w_Font_Image = Friend_Index_Image_Button.Font
        ' Option values 0, 1 and 2 give bold 9, 9.5 and 10 point. Any other value is written back
        ' to the shared option as 0 and gives 9 point, so a stored value of 5 becomes 0 and is
        ' then seen by all other code as 0.
        Select Case dtOption_Select_25                                                          'Index & Folder Font Size !
            Case 0
                Friend_Index_Button.Font = New Font(w_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
                Exit Select
            Case 1
                Friend_Index_Button.Font = New Font(w_Font.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                Exit Select
            Case 2
                Friend_Index_Button.Font = New Font(w_Font.FontFamily, 10, System.Drawing.FontStyle.Bold)
                Exit Select
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(w_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
                Exit Select
        End Select
        ' The image button always gets a regular 7.25 point font in the same family, whatever the
        ' option value.
        Friend_Index_Image_Button.Font = New Font(w_Font_Image.FontFamily, 7.25)                'Index Check Font Size !
        ' An old font is disposed only when it is not the form's own Font, which a control without
        ' its own font returns, and not the object the button now holds. Disposing the form's font
        ' would break every control that inherits it.
        If w_Font IsNot Me.Font AndAlso w_Font IsNot Friend_Index_Button.Font Then w_Font.Dispose()
        If w_Font_Image IsNot Me.Font AndAlso w_Font_Image IsNot Friend_Index_Image_Button.Font Then w_Font_Image.Dispose()

        ' Caption, colours and icon are set only for Status "A", "D" or "H". Any other status
        ' leaves the buttons exactly as they were.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                ' The text lines are joined with CR LF (Chr 13 and Chr 10). "F" uses Button_01
                ' only. "S" adds Button_02, plus Button_04 when Fuka_Line is "Y". "M" and "L" add
                ' Button_02, then Button_03 when Comment_Line is "Y", then Button_04 when
                ' Fuka_Line is "Y". An unlisted Index_Type keeps the previous caption.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                        Exit Select
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                                Exit Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_04
                                Exit Select
                        End Select
                        Exit Select
                    Case "M"
                        ' With Comment_Line and Fuka_Line both "Y", the button shows four lines in
                        ' the order Button_01, Button_02, Button_03, Button_04. The "L" branch
                        ' below builds exactly the same text.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                                Exit Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_03
                                Exit Select
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                                Exit Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_04
                                Exit Select
                        End Select
                        Exit Select
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                                Exit Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_03
                                Exit Select
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                                Exit Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & dtIndex(pvIndex_Entry - 1).Button_04
                                Exit Select
                        End Select
                        Exit Select
                End Select

                ' Status "A" colours depend on Color_Mode. "N" chooses the folder, shortcut or
                ' file option colours by ID, and "S" uses the ARGB values stored in the entry.
                ' With any other Color_Mode the colours are left unchanged. "H" and "D" always use
                ' the hold and delete option colours.
                Select Case dtIndex(pvIndex_Entry - 1).Status                                                       'Index Button Color
                    Case "A"
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(pvIndex_Entry - 1).ID
                                    Case "F"
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        Exit Select
                                    Case "L"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        Exit Select
                                    Case Else
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                        Exit Select
                                End Select
                                Exit Select
                            Case "S"
                                ' Color.FromArgb takes alpha, red, green and blue in that order
                                ' and throws ArgumentException when any stored component is
                                ' outside 0 to 255.
                                Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                            dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                            dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                            dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                                Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                            dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                            dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                            dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                                Exit Select
                        End Select
                        Exit Select
                    Case "H"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        Exit Select
                    Case "D"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        Exit Select
                    Case Else
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        Exit Select
                End Select

                ' Image_Number is a 1-based position in whichever icon table Image_ID selects, so
                ' a value of 4 reads element 3.
                w_Color = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Checked entries always show image 9 of the main form's ImageList. Otherwise
                ' deleted entries show image 7, and the remaining entries use the icon table
                ' chosen by Image_ID ("A", "F", "I" or "P"). An unknown Image_ID clears the image.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                        Exit Select
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                                Exit Select
                            Case Else
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(w_Color - 1).Image
                                        Exit Select
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(w_Color - 1).Image
                                        Exit Select
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(w_Color - 1).Image
                                        Exit Select
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(w_Color - 1).Image
                                        Exit Select
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                        Exit Select
                                End Select
                                Exit Select
                        End Select
                        Exit Select
                End Select
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The click logic is kept in a separate method so that Control mode "E" reaches it through
        ' PerformClick.
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    '
    '   Index Button Event
    '     Friend_Index_Button_Click         : Call Proc Index Button_Click
    '       Friend_Index_Button_Click_Proc_Menu   : Button Click
    '
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' Only Status "A" or "H" opens the target, and ID decides how. Status "D" shows a warning
        ' instead. Every other status does nothing here but still reaches the close request at the
        ' end.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"                                                                    'Choice only
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"                                                                    'ID Folder !
                        ' Hands the folder path to the main form through the dtDrop_Index_*
                        ' globals (status "N", mode "P", entry 1) and then calls the main form's
                        ' drag-and-drop handler, which reads them. The globals must therefore be
                        ' set before that call.
                        dtDrop_Index_Status = "N"                                               '
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path                     '
                        dtDrop_Index_Entry = 1                                                  '
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()  'Drop Index to Main_Form !
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path                    '
                        Call Friend_Module_History_Data_Update()
                        ' Leaving here skips the close request at the end, so the index stays open
                        ' after the main form moves to the folder.
                        Exit Sub
                    Case "L"
                        Try
                            ' History is recorded only after Process.Start returns. If it throws,
                            ' control jumps straight to Catch and the path is not added.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)                      '   Index Shortcut Exec Start !
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path                '
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' The message form is positioned through globals: the same top as this
                            ' form, 100 pixels to the right, 350 wide. The text must be set before
                            ' Friend_Short_Msg_Control, which shows it.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' dtParg_Icon_Entry is also 1-based, so the program path is read
                                ' from element Image_Number - 1.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The entry's path is wrapped in double quotes (Chr 34), so a
                                    ' path containing spaces reaches the chosen program as a
                                    ' single argument.
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, Chr(34) & dtIndex(pvIndex_Entry - 1).Path & Chr(34))
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path    '
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' With any Image_ID other than "P", Explorer opens the path
                                    ' instead of a configured program.
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path    '
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry launches nothing. It only shows a narrower (300 pixel) warning
            ' before the close request below.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached in every case except the folder branch, which exits early. Failed launches and
        ' deleted entries therefore also close the index.
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()                       ' Index End Reqest & Form (FROM Index to Index !)
    End Sub

    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' The flag toggles between "C" and a single space. Any value other than "C", including an
        ' empty one, becomes "C".
        If CType(dtIndex(pvIndex_Entry - 1).Check, String) = "C" Then                            'Check Flag ON/OFF
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Dim w_Folder_Entry As Integer
        ' Folder_Entry is a 1-based position in dtFolder_Data_Dmy. Copying the flag keeps the
        ' folder list and the index showing the same check state.
        w_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(w_Folder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check          ' Check Flag Index to Folder Copy !
        ' Redraws the form, so the icon switches to image 9 when checked and back to the entry's
        ' own icon when cleared.
        Call Friend_Image_SetUP()
    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only the right button is handled. Left clicks reach the Click handler instead.
        If e.Button = MouseButtons.Right Then
            ' The right click is passed to the main form's handler as it is named there, and this
            ' form does nothing more with it.
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' A right click opens the file-operation menu. Left clicks go to the Click handler, which
        ' opens the target.
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub

    ''' <summary>
    ''' Fills the dtLeft_Form_* globals with a title, item texts, an item count and a position, and
    ''' shows Friend_Left_Menu_Form modally. It then reads the chosen item from dtLeft_Form_Select,
    ''' turns it into a request string in dtFile_Call_Reqest, and runs that request through other
    ''' forms that read the same globals.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim w_Proc As New ProcessStartInfo
        Dim w_Short_Index_ID As Char
        Dim ret As Short
        ' Cleared first, so an ID other than "P" or "F" leaves an empty request that matches none
        ' of the cases at the end.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' ID and file name come from the folder-data row that this entry points to, not from the
        ' index row itself.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        w_Short_Index_ID = dtFile_Call_Index_ID
        Select Case w_Short_Index_ID
            Case "P"
                ' The registry read sets drCooperation_Entry. When it is greater than 0, the menu
                ' gets an eighth item for paste. Otherwise it stops at seven.
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8 'Cut_Off | Copy | ReName | Delete | Paste
                Else
                    dtLeft_Form_Req_Menu_Entry = 7 'Cut_Off | Copy | ReName | Delete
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
                ' The menu opens at this form's top, 250 pixels to the right of its left edge.
                dtLeft_Form_Req_Top = Me.Top                             'メニュー書き込み開始ロケーション（ TOP ）
                dtLeft_Form_Req_Left = Me.Left + 250                     'メニュー書き込み開始ロケーション（ LEFT ）

                Friend_Left_Menu_Form.ShowDialog()                                      'Sub Menu Dialog (Sentaku Form)
                ' "Skip" is set after the dialog closes and before the selection is read, so
                ' selections 0 and 1 leave "Skip", which matches none of the action cases at the
                ' end. Selecting 0 therefore does nothing.
                dtFile_Call_Reqest = "Skip"                                              'ファイル操作リクゥエストをセット
                ret = dtLeft_Form_Select                                        '   LEFT_Form選択項番の取得（ 0 Start ）
                ' Selection 2 starts a new filer, 3 opens Explorer, and 4 to 8 map to Delete,
                ' Copy, ReName, Cut and Paste. Each file request also sets a short description
                ' that is used later in the completion message.
                Select Case ret
                    Case 0, 1
                        '   リクエストSKﾙの為動作なし 
                    Case 2
                        dtFile_Call_Reqest = "New Filer"
                    Case 3
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4
                        dtFile_Call_Reqest = "Delete"                                                'ファイル操作リクゥエストをセット
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"                                           'ファイル操作説明文をセット
                    Case 5
                        dtFile_Call_Reqest = "Copy"                                                'ファイル操作リクゥエストをセット
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"                                          'ファイル操作説明文をセット
                    Case 6
                        dtFile_Call_Reqest = "ReName"                                                'ファイル操作リクゥエストをセット
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"                                           'ファイル操作説明文をセット
                    Case 7
                        dtFile_Call_Reqest = "Cut"                                                'ファイル操作リクゥエストをセット
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"                                          'ファイル操作説明文をセット
                    Case 8
                        dtFile_Call_Reqest = "Paste"                                                'ファイル操作リクゥエストをセット
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select
            Case "F"
                ' The file menu has five items and no paste. Selections 0 and 1 leave the request
                ' empty, so nothing runs.
                dtLeft_Form_Req_Menu_Entry = 5               '   削除 / コピー / リネーム / カット /　ペースト 
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

                dtLeft_Form_Req_Top = Me.Top                             'メニュー書き込み開始ロケーション（ TOP ）
                dtLeft_Form_Req_Left = Me.Left + 250                     'メニュー書き込み開始ロケーション（ LEFT ）
                Friend_Left_Menu_Form.ShowDialog()                                      'Sub Menu Dialog (Sentaku Form)
                ret = dtLeft_Form_Select                                        '   LEFT_Form選択項番の取得（ 0 Start ）
                ' Selections 2 to 5 map to Delete, Copy, ReName and Cut. Any other value keeps the
                ' empty request.
                Select Case ret
                    Case 0, 1
                        '   リクエストSKﾙの為動作なし 
                    Case 2
                        dtFile_Call_Reqest = "Delete"                                                'ファイル操作リクゥエストをセット
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"                                           'ファイル操作説明文をセット
                    Case 3
                        dtFile_Call_Reqest = "Copy"                                                'ファイル操作リクゥエストをセット
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"                                          'ファイル操作説明文をセット
                    Case 4
                        dtFile_Call_Reqest = "ReName"                                                'ファイル操作リクゥエストをセット
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"                                           'ファイル操作説明文をセット
                    Case 5
                        dtFile_Call_Reqest = "Cut"                                                'ファイル操作リクゥエストをセット
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"                                          'ファイル操作説明文をセット
                End Select
        End Select

        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is stored in dtOption_Folder_02 and saved to the registry before
                ' the new process is started, so it is already written when Friend_of_Filer.exe
                ' starts from dcProgram_Home_Dir with the arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                w_Proc.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                w_Proc.Arguments = "2 REG"
                Try
                    Process.Start(w_Proc)                                                           'Start Filer Y_Mode REG
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    ' Explorer opens the index entry's own path, not the folder-data path used by
                    ' the new-filer case.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            ' All file requests run through the modal Friend_File_Access_Form, which reads the
            ' dtFile_Call_* globals set above. Rename and paste need extra globals set first.
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The rename dialog gets the index entry's geometry, so it can be placed
                        ' over this index.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Friend_Menu_ReName_Form.ShowDialog()
                        ' An empty name from the rename dialog means no rename. The request
                        ' becomes "SKIP" and the method returns before the file dialog and before
                        ' the refresh.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case "Paste"
                        ' The paste target is the folder-data path of the entry this index points
                        ' to.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                Friend_File_Access_Form.ShowDialog()                                    'File Access Start Standby !
                ' Only an I/O status of "N" shows the completion message. Any other status shows
                ' nothing here.
                If CType(dtFile_IO_Status, String) = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & Chr(13) & Chr(10) & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If
                ' Copy and Cut only prepare a later paste, so they trigger no refresh. Delete,
                ' ReName and Paste tell the main form to load dtFolder_Call_Path through the same
                ' drop globals that the folder click uses.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N"                                       '
                        dtDrop_Index_Mode = "P"                                         '   
                        dtDrop_Index_Path = dtFolder_Call_Path                   '   
                        dtDrop_Index_Entry = 1                                          '
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
        End Select
    End Sub
End Class
