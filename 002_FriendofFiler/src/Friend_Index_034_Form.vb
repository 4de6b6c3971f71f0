''' <summary>
''' Shows one index tab as a small window whose position, size, text, colours and icon come from one
''' entry of the shared dtIndex array. The entry number (1-based, so every array access subtracts 1)
''' and a one-letter mode are copied from shared globals on Load and on every
''' Friend_Index_034_Control call, so callers must set dtIndex_Form_034_Entry and
''' dtIndex_Form_034_Mode first. Friend_Image_SetUP paints the form from the entry and runs again
''' after anything that changes the entry. A left click on the main button opens the entry's path
''' and then asks the main filer form to close the index. A right click opens a menu whose choice
''' reaches file-access and drag-drop routines only through shared variables.
''' </summary>
Public Class Friend_Index_034_Form

    ''' <summary>
    ''' 1-based position of this form's entry in dtIndex; a value of 0 would make every
    ''' dtIndex(pvIndex_Entry - 1) access use index -1 and fail.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter, refreshed only on Load and in Friend_Index_034_Control.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' Copies entry and mode before anything else, because the layout and Friend_Image_SetUP both
    ''' read pvIndex_Entry. Mode "C" then narrows the window to 24 pixels, "O" keeps the stored
    ''' width, and each writes its letter back into the shared entry; any other letter changes
    ''' nothing after the paint.
    ''' </summary>
    Private Sub Friend_Index_034_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pvIndex_Entry = dtIndex_Form_034_Entry
        pvIndex_Mode = dtIndex_Form_034_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Bounds come from the entry record, so the window opens exactly where that record places
        ' the tab.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Friend_of_Filer_Index_034(" & dtProgram_Process_ID & ")"

        Call Friend_Image_SetUP()

        Select Case pvIndex_Mode

            Case Is = "C"

                ' Applied after the stored width, so "C" overrides it; the entry's Width itself is
                ' not changed.
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"

            Case Is = "O"

                dtIndex(pvIndex_Entry - 1).Mode = "O"

        End Select

    End Sub
    ''' <summary>
    ''' Retargets the already open form: entry and mode are re-read from the globals on each call,
    ''' and the bounds are reset to the entry's values before the mode is applied. As a result, a
    ''' letter with no case here ("C", "Q" or anything unknown) only leaves the form at its full
    ''' stored size.
    ''' </summary>
    Public Sub Friend_Index_034_Control()

        pvIndex_Entry = dtIndex_Form_034_Entry
        pvIndex_Mode = dtIndex_Form_034_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode

            Case Is = "O"

                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            Case Is = "S"

                ' Highlights with the select colours and returns at once; the next repaint ("R" or
                ' any Friend_Image_SetUP call) replaces them with the status colours again.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
                Exit Sub

            Case Is = "R"
                Call Friend_Image_SetUP()

            ' PerformClick raises the image button's Click handler, so this toggles the check mark
            ' exactly as a user click would, including the repaint.
            Case Is = "P"

                '　フォルダのフリーアクセス項目毎の処理　エラー処理付き
                '
                Call Friend_Index_Image_Button.PerformClick()

            ' Opens the same right-click menu that a right mouse press on the main button opens.
            Case Is = "G"

                '　フォルダのフリーアクセス項目毎の処理　エラー処理付き　GOLEFT　＝　AREA2
                '
                Call Friend_Index_Button_MouseDown_Sub_Proc()

            ' The mode is set to "O" before the click because the click handler may end by asking
            ' the main filer form to close the index.
            Case Is = "E"

                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()

            Case Is = "T"

                ' After Dispose this instance cannot be shown or controlled again; a new form is
                ' needed.
                Me.Close()
                Me.Dispose()

            Case Is = "Q"

        End Select

    End Sub

    ''' <summary>
    ''' Always replaces both fonts. Text, colours and icon are updated only for status "A", "D" or
    ''' "H"; for any other status the method jumps to EndSub and the buttons keep their previous
    ''' text and colours.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim dtFont_Template As Font
        Dim dtFont_Template_2 As Font

        Dim dtImage_Entry As Integer

        ' The old fonts are kept so they can be disposed once the new ones are assigned.
        dtFont_Template = Friend_Index_Button.Font
        dtFont_Template_2 = Friend_Index_Image_Button.Font


        ' dtOption_Select_25 picks the bold size: 0 gives 9pt, 1 gives 9.5pt, 2 gives 10pt. Any
        ' other value is written back as 0 in the shared option and 9pt is used.
        Select Case dtOption_Select_25

            Case Is = 0

                Friend_Index_Button.Font = New Font(dtFont_Template.FontFamily, 9, FontStyle.Bold)
            Case Is = 1
                Friend_Index_Button.Font = New Font(dtFont_Template.FontFamily, 9.5, FontStyle.Bold)

            Case Is = 2
                Friend_Index_Button.Font = New Font(dtFont_Template.FontFamily, 10, FontStyle.Bold)


            Case Else

                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(dtFont_Template.FontFamily, 9, FontStyle.Bold)

        End Select

        ' The old font is disposed only if it is neither the parent's font (a control without its
        ' own font returns the ambient parent font) nor still the button's font, since disposing a
        ' shared font would break the parent's drawing.
        If dtFont_Template IsNot Friend_Index_Button.Parent.Font AndAlso dtFont_Template IsNot Friend_Index_Button.Font Then dtFont_Template.Dispose()

        ' The image button always gets a regular 7.25pt font in the same family.
        Friend_Index_Image_Button.Font = New Font(dtFont_Template_2.FontFamily, 7.25)

        If dtFont_Template_2 IsNot Friend_Index_Image_Button.Parent.Font AndAlso dtFont_Template_2 IsNot Friend_Index_Image_Button.Font Then dtFont_Template_2.Dispose()

        ' Only "A", "D" and "H" continue; other statuses reach EndSub without any text, colour or
        ' icon update.
        Select Case dtIndex(pvIndex_Entry - 1).Status

            Case Is = "A", "D", "H"
            Case Else

                GoTo EndSub

        End Select

        ' Index_Type chooses the lines: "F" shows Button_01 only; "S" shows Button_01 and
        ' Button_02, plus Button_04 when Fuka_Line is "Y". For example, "M" with both Comment_Line
        ' and Fuka_Line "Y" gives four CRLF-separated lines: Button_01, Button_02, Button_03,
        ' Button_04. Any other type leaves the text unchanged.
        Select Case dtIndex(pvIndex_Entry - 1).Index_Type

            Case Is = "F"

                ' フォルダ名表示
                '
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01

            Case Is = "S"

                ' フォルダ名＋フォルダ番号
                '
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02

                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line

                    Case Is = "N"
                    Case Is = "Y"

                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                End Select

            Case Is = "M"

                ' フォルダ名＋フォルダ番号＋インデックスコメント
                '
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02

                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line

                    Case Is = "N"
                    Case Is = "Y"

                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03

                End Select

                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line

                    Case Is = "N"
                    Case Is = "Y"

                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                End Select

            ' Built exactly like "M".
            Case Is = "L"
                ' フォルダ名＋インデックスコメント
                '
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02

                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line

                    Case Is = "N"
                    Case Is = "Y"

                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03

                End Select

                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line

                    Case Is = "N"
                    Case Is = "Y"

                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                End Select

        End Select

        ' Colours follow the status: "A" uses the entry's Color_Mode, while "H" and "D" use the
        ' hold and delete option colours.
        Select Case dtIndex(pvIndex_Entry - 1).Status

            Case Is = "A"

                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                    ' With Color_Mode "N" the colours depend on ID: "F" gets the folder colours,
                    ' "L" the shortcut colours, and every other ID the file colours. A Color_Mode
                    ' other than "N" or "S" leaves the colours unchanged.
                    Case Is = "N"

                        Select Case dtIndex(pvIndex_Entry - 1).ID

                            Case Is = "F"

                                Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font

                            Case Is = "L"

                                Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                            Case Else

                                Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font

                        End Select

                    Case Is = "S"

                        ' Per-entry ARGB values; Color.FromArgb throws ArgumentException if any
                        ' component lies outside 0–255.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)

                End Select


            Case Is = "H"

                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font


            Case Is = "D"

                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

            Case Else

                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

        End Select

        ' Image_Number is a 1-based index into whichever icon array Image_ID selects.
        dtImage_Entry = dtIndex(pvIndex_Entry - 1).Image_Number

        ' Select Case True takes the first true test. A checked entry shows ImageList image 9 even
        ' when deleted, a deleted entry shows image 7, and otherwise Image_ID picks the array
        ' ("A", "F", "I", "P"). An unknown Image_ID clears the picture.
        Select Case True

            Case dtIndex(pvIndex_Entry - 1).Check = "C"

                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)

            Case dtIndex(pvIndex_Entry - 1).Status = "D"

                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)

            Case Else

                Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                    Case Is = "A"

                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(dtImage_Entry - 1).Image

                    Case Is = "F"

                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(dtImage_Entry - 1).Image

                    Case Is = "I"

                        Friend_Index_Image_Button.BackgroundImage = dtImage(dtImage_Entry - 1).Image

                    Case Is = "P"

                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(dtImage_Entry - 1).Image

                    Case Else

                        Friend_Index_Image_Button.BackgroundImage = Nothing

                End Select

        End Select

EndSub:

    End Sub

    ''' <summary>
    ''' A left click runs the same routine that Friend_Index_034_Control mode "E" triggers through
    ''' PerformClick.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        '　フォルダ　BUTTON  LEFT CLICK　エラー処理付き　
        '　
        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub
    ''' <summary>
    ''' Acts on statuses "A" and "H" according to ID and warns on "D". Every path except a
    ''' successful folder open falls through to EndSub, so the main filer form is asked to close the
    ''' index even after a launch failure or for a status with no case.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status

            Case Is = "A", "H"

                '　ID判定　エラー処理付き　FILE=A/FOLDER=F/SHOTCUT=L
                '
                Select Case dtIndex(pvIndex_Entry - 1).ID

                    Case Is = "F"

                        '  フォルダの場合はフォルダオープン　Friend_Main_FileList_Form_UpDate
                        '
                        dtDrop_Index_Status = "N"
                        ' A folder is opened inside this filer by filling the shared drop
                        ' variables as a drag-and-drop would (status "N", mode "P", entry 1, the
                        ' entry's path) and then calling the main form's drop handler.
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1

                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        ' Exit Sub skips the close request at EndSub, so after opening a folder
                        ' the index stays up.
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        Exit Sub

                    Case Is = "L"

                        '  ショートカットの場合はショットカットオープン エラー処理付き　UpDate
                        '
                        Try
                            ' Process.Start with only a path lets the shell open the shortcut. If
                            ' it throws, the catch shows a warning and the history lines are
                            ' skipped, so only successful launches are recorded.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)

                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()

                        Catch ex As Exception

                            ' The warning is placed at the form's top, 100 pixels to the right,
                            ' and 350 pixels wide.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try

                    ' For ID "D", an entry whose Image_ID is "P" is opened by the program stored
                    ' in dtParg_Icon at the entry's Image_Number; any other Image_ID hands the
                    ' path to Explorer.
                    Case Is = "D"

                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                            Case Is = "P"

                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number

                                Try
                                    ' The path is wrapped in double quotes so that a path
                                    ' containing spaces arrives as one argument.
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                            Case Else

                                '  フォルダの場合はフォルダオープン　Friend_Main_FileList_Form_UpDate
                                '
                                Try
                                    ' Explorer receives the entry path as its argument; failures
                                    ' show the same warning as above.
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                        End Select

                End Select

            ' A deleted entry is not launched; the warning is shown and the index is still asked
            ' to close.
            Case Is = "D"

                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                GoTo EndSub

        End Select


EndSub:

        ' Reached from every path that does not exit early, including unknown statuses and failed
        ' launches.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub


    ''' <summary>
    ''' Toggles Check between "C" and a single space, mirrors the value into dtFolder_Data_Dmy at
    ''' the entry's 1-based Folder_Entry so both arrays agree, and repaints so a checked entry shows
    ''' ImageList image 9.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Dim dtFolder_Entry As Integer

        '　フォルダメインボタンをCHECK 　UI10
        '
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then

            dtIndex(pvIndex_Entry - 1).Check = " "

        Else

            dtIndex(pvIndex_Entry - 1).Check = "C"

        End If

        dtFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(dtFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check


        Call Friend_Image_SetUP()

    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        ' A right press on the image button is passed to the main filer form's handler; a left
        ' press goes on to the Click handler instead.
        If e.Button = MouseButtons.Right Then

            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        End If

    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown


        If e.Button = MouseButtons.Right Then

            Call Friend_Index_Button_MouseDown_Sub_Proc()

        End If

    End Sub
    ''' <summary>
    ''' Builds a menu from the ID of the folder-data record linked to this entry, shows it modally,
    ''' turns the chosen number into a request string, and then acts on that string. An ID other
    ''' than "P" or "F" shows no menu and leaves the request empty, so nothing below runs.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim psi As System.Diagnostics.ProcessStartInfo

        psi = New System.Diagnostics.ProcessStartInfo

        ' The request is cleared first so that a value left over from an earlier call cannot reach
        ' the final dispatch.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID

            Case Is = "P"


                ' The registry read sets drCooperation_Entry; a positive value makes the menu show
                ' 8 entries instead of 7, and that count is passed to the menu form through
                ' dtLeft_Form_Req_Menu_Entry.
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                '　協調動作フルーダがパラメータ設定されている場合の処理
                '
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

                '　位置待避
                '
                dtLeft_Form_Req_Top = Me.Top
                ' The menu is positioned at the form's top, 250 pixels to the right.
                dtLeft_Form_Req_Left = Me.Left + 250

                '  FORMの起動 ⇒ OK / Cancel
                '
                Friend_Left_Menu_Form.ShowDialog()

                ' Preset so that choice 0 or 1, or any number without a case, matches nothing in
                ' the final dispatch and nothing runs.
                dtFile_Call_Reqest = "Skip"

                '　結果の確認　
                '　 　　0:Close 1:スクロールロック  2：新たなファィラーで開く 3:Windowsのファイラーで開く
                '      4:フォルダの削除 5:フォルダのコピー 6:フォルダのリネーム 7:フォルダの切り取り 8:フォルダの貼り付け 　

                Select Case dtLeft_Form_Select

                    ' Folder menu mapping: 2 New Filer, 3 Goto Filer, 4 Delete, 5 Copy, 6 ReName,
                    ' 7 Cut, 8 Paste.
                    Case Is = 0, 1

                    Case Is = 2

                        dtFile_Call_Reqest = "New Filer"

                    Case Is = 3

                        dtFile_Call_Reqest = "Goto Filer"

                    Case Is = 4

                        dtFile_Call_Reqest = "Delete"
                        '
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"

                    Case Is = 5

                        dtFile_Call_Reqest = "Copy"
                        '
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"

                    Case Is = 6

                        dtFile_Call_Reqest = "ReName"
                        '
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"

                    Case Is = 7

                        dtFile_Call_Reqest = "Cut"
                        '
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"

                    Case Is = 8

                        dtFile_Call_Reqest = "Paste"
                        '
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"

                End Select

            Case Is = "F"

                ' The file menu sets no title, so the menu form shows whatever dtLeft_Form_Title
                ' held before. Its numbers are shifted from the folder menu: 2 Delete, 3 Copy, 4
                ' ReName, 5 Cut.
                dtLeft_Form_Req_Menu_Entry = 5

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

                '　位置待避
                '
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250

                '  FORMの起動 ⇒ OK / Cancel
                '
                Friend_Left_Menu_Form.ShowDialog()

                '　結果の確認　
                '　 　　0:Close 1:スクロールロック  2：ファイルの削除 3:ファイルのコピー
                '      4:ファイルのリネーム 5:ファイルの切り取り 　

                Select Case dtLeft_Form_Select

                    Case Is = 2

                        dtFile_Call_Reqest = "Delete"
                        '
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"


                    Case Is = 3

                        dtFile_Call_Reqest = "Copy"
                        '
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"


                    Case Is = 4

                        dtFile_Call_Reqest = "ReName"
                        '
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"



                    Case Is = 5

                        dtFile_Call_Reqest = "Cut"
                        '
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"


                    Case Is = 0, 1

                End Select

        End Select

        ' Runs the chosen request; an empty request or "Skip" matches no case.
        Select Case dtFile_Call_Reqest

            Case Is = "New Filer"

                ' The folder path is saved as a registry option, and a new instance of the program
                ' is started with the arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                '  実行:クリックされたフォルダのパスを引数に渡す
                '
                psi.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                psi.Arguments = "2 REG"

                Try
                    Process.Start(psi)

                Catch ex As Exception

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

            Case Is = "Goto Filer"

                Try
                    ' Opens the dtIndex entry's path, which can differ from the folder-data path
                    ' used by the other requests, and returns without refreshing the main list.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                Catch ex As Exception

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

                Exit Sub

            Case Is = "Delete", "Copy", "ReName", "Cut", "Paste"

                Select Case dtFile_Call_Reqest

                    Case Is = "ReName"

                        ' The rename dialog is positioned over this tab's stored bounds. An empty
                        ' name returned from it counts as a cancel: the request becomes "SKIP" and
                        ' the method returns before the file-access dialog opens.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                        Call Friend_Menu_ReName_Form.ShowDialog()

                        If dtFile_ReName_File_Name = "" Then

                            dtFile_Call_Reqest = "SKIP"

                            Exit Sub

                        End If

                    Case Is = "Paste"

                        ' A paste goes into the folder-data record's path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                End Select

                ' The modal file-access form carries out the request; a dtFile_IO_Status of "N"
                ' afterwards produces the completion message.
                Call Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If

                ' After Copy or Cut the main list is not reloaded; after Delete, ReName or Paste
                ' the main form's drop handler reloads it with dtFolder_Call_Path, which this form
                ' never sets.
                Select Case dtFile_Call_Reqest

                    Case Is = "Copy", "Cut", "SKIP"

                    Case Else

                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1

                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                End Select

        End Select


    End Sub

End Class
