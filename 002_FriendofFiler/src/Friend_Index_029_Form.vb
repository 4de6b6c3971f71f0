''' <summary>
''' Shows one entry of the shared dtIndex array as a text button, built from the entry's caption
''' fields, and an image button that shows its icon or check mark. The entry number and mode come
''' from the globals dtIndex_Form_029_Entry and dtIndex_Form_029_Mode, which are read on Load and
''' again on each Friend_Index_029_Control call, so callers must set them first. Control switches on
''' the mode letter to resize, highlight, redraw, simulate clicks or close the form. A click opens,
''' runs or launches the entry. A right-click builds a menu through Friend_Left_Menu_Form and passes
''' the chosen file operation to Friend_File_Access_Form through shared globals.
''' </summary>
Public Class Friend_Index_029_Form

    ''' <summary>
    ''' One-based number of the dtIndex slot this form shows; every access to the array subtracts
    ''' one, so a value of 0 would fail.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter captured at load or control time; only the letters handled in Load and Control
    ''' have any effect.
    ''' </summary>
    Private pvIndex_Mode As Char

    '   フォームロード処理
    '
    Private Sub Friend_Index_029_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The handlers below use these copied fields, not the globals, so they keep acting on this
        ' entry until Control copies the globals again.
        pvIndex_Entry = dtIndex_Form_029_Entry
        pvIndex_Mode = dtIndex_Form_029_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Position and size come from the stored entry record; mode C narrows the width further
        ' down.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Friend_of_Filer_Index_029(" & dtProgram_Process_ID & ")"


        ' Text, colours and image are built before the mode is handled, so a collapsed form still
        ' shows its current look.
        Friend_Image_SetUP()
        Select Case pvIndex_Mode
            ' C shrinks the form to 24 pixels wide and O keeps the stored width; each records its
            ' letter in the entry's Mode, while any other letter leaves Mode as it is.
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case Else
        End Select

    End Sub


    ''' <summary>
    ''' Public command entry point: it re-reads the globals and reapplies the stored geometry on
    ''' every call, so a moved or resized entry takes effect before the mode letter is handled.
    ''' </summary>
    Public Sub Friend_Index_029_Control()
        pvIndex_Entry = dtIndex_Form_029_Entry
        pvIndex_Mode = dtIndex_Form_029_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O"
                ' O puts back the full stored width, undoing the 24-pixel C layout, and records O
                ' as the entry's mode.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' S paints the select highlight colours without touching the record, so a later R
            ' redraw puts back the normal colours.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' R rebuilds text, colours and image; P toggles the check mark by clicking the image
            ' button; G opens the right-click menu as if the button had been right-clicked.
            Case "R"
                Friend_Image_SetUP()
            Case "P"
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' Mode is set to O before the simulated click, so the click handler runs with the
                ' entry already marked open.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' After Dispose this instance cannot be shown again; a new form has to be created.
                ' Q and other letters only apply the geometry above.
                Me.Close()
                Me.Dispose()
            Case "Q"

            Case Else

        End Select

    End Sub


    '   イメージ表示設定
    '
    Private Sub Friend_Image_SetUP()
        ' Builds the text button's caption, colours and font, and the image button's picture, all
        ' from the current dtIndex entry.
        Dim wrkButton_Image_Width As Integer
        Dim wrkButton_Font As Font = Friend_Index_Button.Font
        Dim wrkButton_Image_Font As Font = Friend_Index_Image_Button.Font
        ' The option picks the caption font size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt, all
        ' in bold.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(wrkButton_Font.FontFamily, 9, FontStyle.Bold)

            Case 1
                Friend_Index_Button.Font = New Font(wrkButton_Font.FontFamily, 9.5, FontStyle.Bold)

            Case 2
                Friend_Index_Button.Font = New Font(wrkButton_Font.FontFamily, 10.0, FontStyle.Bold)

            Case Else
                ' An out-of-range option is written back as 0, so the global is corrected as well
                ' as falling back to 9 pt.
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(wrkButton_Font.FontFamily, 9, FontStyle.Bold)

        End Select

        ' The image button always gets a 7.25 pt font in its current family.
        Friend_Index_Image_Button.Font = New Font(wrkButton_Image_Font.FontFamily, 7.25)
        ' An old font is disposed only if it is neither the form's font nor still assigned to the
        ' button, because a control with no font of its own shares the form's Font object, and
        ' disposing that would break the form.
        If wrkButton_Font IsNot Me.Font AndAlso wrkButton_Font IsNot Friend_Index_Button.Font Then wrkButton_Font.Dispose()
        If wrkButton_Image_Font IsNot Me.Font AndAlso wrkButton_Image_Font IsNot Friend_Index_Image_Button.Font Then wrkButton_Image_Font.Dispose()

        ' Only statuses A, D and H rebuild anything; any other status leaves the buttons exactly
        ' as they were.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"

                ' Caption lines by type: F shows Button_01 alone. S adds Button_02 and, when
                ' Fuka_Line is Y, Button_04. M and L add Button_02, then Button_03 when
                ' Comment_Line is Y, then Button_04 when Fuka_Line is Y, so an M entry with both
                ' flags set shows four lines. An unknown type keeps the old text.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                        End Select
                    Case "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03

                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03

                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                End Select


                ' Colours: active entries use the option colours chosen by ID when Color_Mode is
                ' N, or their own stored ARGB values when it is S. Hold and deleted entries use
                ' their option pairs, and any other Color_Mode keeps the previous colours.
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "A"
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
                                ' Color.FromArgb throws ArgumentException if any stored component
                                ' lies outside 0 to 255.
                                Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                                Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)

                            Case Else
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

                '   イメージボタン

                wrkButton_Image_Width = dtIndex(pvIndex_Entry - 1).Image_Number
                ' A checked entry shows image 9 of the main form's image list and returns at once,
                ' so the check mark overrides both the deleted image and the entry's own icon.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)

                        Exit Sub
                End Select

                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        ' A deleted entry shows image 7 of the main form's list instead of its own
                        ' icon.
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)

                        Exit Select
                    Case Else

                        ' Image_ID picks the icon array and Image_Number is a one-based slot in
                        ' it; for example, Image_ID F with Image_Number 3 shows
                        ' dtIcon_Folder(2).Image. An unknown ID clears the picture.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "A"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wrkButton_Image_Width - 1).Image

                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wrkButton_Image_Width - 1).Image

                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = dtImage(wrkButton_Image_Width - 1).Image

                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wrkButton_Image_Width - 1).Image

                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing

                        End Select

                End Select

            Case Else

        End Select

    End Sub


    ''' <summary>
    ''' All click work runs through one routine, so PerformClick from Control mode E takes the same
    ''' path as a real click.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Friend_Index_Button_Click_Proc_Menu()
    End Sub

    ' インデックスのフォルダーの展開処理

    Private Sub Friend_Index_Button_Click_Proc_Menu()


        ' Used only to hold the path of a shortcut or of the program to start.
        Dim wrkPath_Name As String

        ' Active and held entries act by ID: F opens the folder in the main filer, L runs the
        ' shortcut, and D opens the file. Deleted entries only show a warning. Every path except a
        ' successful F reaches the close request call after this Select.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"

                        ' The drop globals must be set before the main form's drag-drop routine
                        ' runs, because that routine reads them to open the path; Exit Sub then
                        ' skips the close request at the end.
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
                            wrkPath_Name = dtIndex(pvIndex_Entry - 1).Path
                            ' Process.Start with one path string opens it through the shell.
                            ' History is recorded only when no exception was thrown, because it
                            ' follows Start inside the Try.
                            Process.Start(wrkPath_Name)

                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_History_Data_Update()

                        Catch excpt As Exception
                            ' The warning's position and width go through globals that
                            ' Friend_Short_Msg_Control reads, so they must be set before it is
                            ' called.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                        & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' The registered program's path comes from the one-based
                                ' Image_Number slot of dtParg_Icon. The file path is wrapped in
                                ' quotes so that spaces keep it as one argument.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, ControlChars.Quote & dtIndex(pvIndex_Entry - 1).Path & ControlChars.Quote)

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch excpt As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                                & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else
                                ' Any other file type is handed to Explorer with the path as its
                                ' argument.
                                wrkPath_Name = "EXPLORER.EXE"
                                Try
                                    Process.Start(wrkPath_Name, dtIndex(pvIndex_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch excpt As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                                & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                    Case Else

                End Select

            ' A deleted entry runs nothing; it only shows a narrower, 300-pixel warning.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                            & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        '   キーボードの有効化

        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()


    End Sub

    '   チェックマークのオンオフ
    '
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        ' Toggles between C and a single space; any value other than C becomes C.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                dtIndex(pvIndex_Entry - 1).Check = " "

            Case Else
                dtIndex(pvIndex_Entry - 1).Check = "C"

        End Select

        Dim wrkFolder_Entry As Integer

        ' Folder_Entry is a one-based slot in dtFolder_Data_Dmy; the check is copied there so the
        ' folder data and the index agree.
        wrkFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(wrkFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        ' Redraw so the check image (image 9) appears or is replaced by the normal icon.
        Friend_Image_SetUP()

    End Sub

    '   チェックマーク権限付与
    '
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        ' Only a right-click calls the main form's Left_Button routine; a left click reaches the
        ' Click handler instead.
        Select Case e.Button
            Case MouseButtons.Right
                Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()

            Case Else

        End Select


    End Sub

    '   ファイル処理選択処理
    '
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        ' Only a right-click opens the file menu here; Control mode G calls the same routine
        ' directly.
        Select Case e.Button
            Case MouseButtons.Right
                Friend_Index_Button_MouseDown_Sub_Proc()

            Case Else

        End Select

    End Sub

    '   ファイル処理選択処理 - Sub_Proc
    '
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        ' Used only by the New Filer request.
        Dim wrkProgramStartInfo As New ProcessStartInfo()

        ' Cleared first, so an ID other than F or P leaves no request and the final Select does
        ' nothing.
        dtFile_Call_Reqest = ""

        '   インデックスデーターからのアクセス情報の収取
        '
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The folder record, not the index record, supplies the ID that decides which menu is
        ' shown.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        '   コピー・然るべきメニュー選択取得
        '   取得処理の違い
        '
        '   ショートカットの場合
        '
        '   フォルダーの場合

        Select Case dtFile_Call_Index_ID
            ' For files, five items are offered, and dtLeft_Form_Select is read as the chosen
            ' item's one-based position: 2 is delete, 3 copy, 4 rename, 5 cut, while 0 or 1 does
            ' nothing.
            Case "F"
                '   ファイルの場合
                '
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250

                ' ShowDialog blocks until the menu closes, so dtLeft_Form_Select holds the user's
                ' choice once it returns.
                Friend_Left_Menu_Form.ShowDialog()

                Select Case dtLeft_Form_Select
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

                    Case 0, 1

                End Select

            Case "P"
                '        フォルダーの場合
                '
                Call Friend_Module_Registry_Sub_Cooperation_Input()

                ' The count is 8 when a cooperation entry exists and 7 otherwise, so the paste
                ' item at index 7 falls inside the count only in the first case.
                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
                    dtLeft_Form_Req_Menu_Entry = 7
                End If

                ' The title is set only for folders; the file branch leaves whatever title was
                ' last stored.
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

                ' Defaults to Skip, so closing the menu or an unknown choice falls through to Case
                ' Else below and nothing runs.
                dtFile_Call_Reqest = "Skip"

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

                    Case Else

                End Select

            Case Else

        End Select

        '   ファイルアクセス要求の処理
        '
        '   メニュー選択の実行処理
        '

        Select Case dtFile_Call_Reqest

            Case "New Filer"
                ' The folder path is saved to the registry before the new instance starts, so the
                ' save must come first; the new process gets the arguments 2 REG.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                wrkProgramStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                wrkProgramStartInfo.Arguments = "2 REG"
                Try
                    Process.Start(wrkProgramStartInfo)

                Catch excpt As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Goto Filer"
                Try
                    ' Opens Explorer on the index entry's path rather than on the folder record's
                    ' path.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                Catch excpt As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try


            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                '   リネームの場合
                '
                If dtFile_Call_Reqest = "ReName" Then

                    ' The rename form is placed over this entry. An empty name afterwards means no
                    ' new name was given, and Exit Select skips both the access form and the
                    ' refresh.
                    dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                    dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                    dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                    dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                    Friend_Menu_ReName_Form.ShowDialog()
                    If dtFile_ReName_File_Name = "" Then
                        dtFile_Call_Reqest = "SKIP"
                        Exit Select
                    End If
                Else
                    If dtFile_Call_Reqest = "Paste" Then
                        ' Paste targets the folder record's path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                    End If
                End If

                ' The access form carries out the request and reports the result in
                ' dtFile_IO_Status; only N shows the success message.
                Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf _
                                & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If

                ' Delete, rename and paste change the listing, so the main filer is reopened on
                ' dtFolder_Call_Path; copy and cut leave it as it is.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"

                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                End Select

            Case Else

        End Select

    End Sub

End Class
