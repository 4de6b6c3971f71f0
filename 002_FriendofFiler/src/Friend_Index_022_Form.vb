' Shows one entry of the shared dtIndex array as two buttons: a text button whose caption, font
' and colors come from that entry, and an image button that shows a check mark or an icon. On
' Load, and again on every Friend_Index_022_Control call, the form reads its 1-based entry number
' and a mode character from the globals dtIndex_Form_022_Entry and dtIndex_Form_022_Mode, so
' callers must set both first. Friend_Image_SetUP draws the entry. A left click on the text button
' opens or launches the entry's path. A right click builds a menu in shared globals, shows
' Friend_Left_Menu_Form modally and turns the choice into a file operation or a new process. All
' data passes through module-level globals rather than parameters.
Option Explicit On
Imports System.Math
Imports System.IO
Public Class Friend_Index_022_Form
    ''' <summary>
    ''' 1-based position of the displayed entry in dtIndex. Every access subtracts 1, so the value
    ''' must be at least 1.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode character copied from dtIndex_Form_022_Mode. It decides what Load and
    ''' Friend_Index_022_Control do with the entry.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' The globals are copied before anything reads dtIndex, because the placement and
    ''' Friend_Image_SetUP both index dtIndex with pvIndex_Entry.
    ''' </summary>
    Private Sub Friend_Index_022_Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_022_Entry
        pvIndex_Mode = dtIndex_Form_022_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The form takes the bounds stored in the entry, so the entry record, not the form, owns
        ' the position and size.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Me.Text = "Friend_of_Filer_Index_022(" & dtProgram_Process_ID & ")"

        ' Must run after pvIndex_Entry is set, since it reads dtIndex(pvIndex_Entry - 1)
        ' throughout.
        Call Friend_Image_SetUP()

        ' Mode "C" narrows the form to 24 pixels but leaves the entry's stored Width alone, so any
        ' later Friend_Index_022_Control call restores the full width. The mode is also written
        ' back into the entry so that other code reading dtIndex sees it. Other modes leave Mode
        ' unchanged.
        Select Case pvIndex_Mode
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub
    ''' <summary>
    ''' Lets the caller send a command to the existing form. It re-reads both globals, so the same
    ''' instance can be moved to a different entry, then acts on the mode: "O" full width, "S"
    ''' select colors, "R" redraw, "P" image click, "G" right-click menu, "E" text click, "T" close.
    ''' "Q" and unknown modes only reposition.
    ''' </summary>
    Public Sub Friend_Index_022_Control()
        pvIndex_Entry = dtIndex_Form_022_Entry
        pvIndex_Mode = dtIndex_Form_022_Mode
        ' Resetting the bounds on every call also undoes the 24-pixel width set for mode "C" on
        ' Load, whatever the new mode is.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' These colors stay until Friend_Image_SetUP runs again for a status of "A", "D"
                ' or "H", which overwrites BackColor and ForeColor.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "P"
                ' Raises the image button's Click handler, which toggles Check, copies it to
                ' dtFolder_Data_Dmy and redraws.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' Mode is set to "O" before the click. That click path usually ends with
                ' Friend_Public_Sub_Index_Close_Reqest on the main form.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()
            Case "T"
                ' After Close and Dispose, this instance must not receive further
                ' Friend_Index_022_Control calls.
                Me.Close()
                Dispose()
            Case "Q"

        End Select
    End Sub
    ''' <summary>
    ''' Redraws the form from its entry in three stages: fonts, then caption, then colors and image.
    ''' The text-button size comes from dtOption_Select_25: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives
    ''' 10 pt, all bold. Any other value is reset to 0 in the global and uses 9 pt.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pviButtonNumber As Integer
        ' The current fonts are captured before they are replaced so that they can be released
        ' afterwards.
        Dim pvButton_Font As Font = Friend_Index_Button.Font
        Dim pvImage_Font As Font = Friend_Index_Image_Button.Font
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9, Drawing.FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.5, Drawing.FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 10, Drawing.FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9, Drawing.FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(pvImage_Font.FontFamily, 7.25)
        ' A control that has no font of its own returns the form's ambient font, so the old font
        ' is disposed only when it is not the form's font and not the one now assigned. Disposing
        ' the form's font would break other controls that draw with it.
        If pvButton_Font IsNot Me.Font AndAlso pvButton_Font IsNot Friend_Index_Button.Font Then pvButton_Font.Dispose()
        If pvImage_Font IsNot Me.Font AndAlso pvImage_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()

        ' Only statuses "A", "D" and "H" get a caption, colors and image. Any other status jumps
        ' to Edit_Exit and keeps whatever the buttons showed before, apart from the fonts.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
            Case Else
                GoTo Edit_Exit
        End Select

        ' Caption lines are joined with vbNewLine. For example, type "M" with Comment_Line "N" and
        ' Fuka_Line "Y" gives three lines: Button_01, Button_02 and Button_04. Type "S" never adds
        ' Button_03, and an unknown Index_Type keeps the previous text.
        Select Case dtIndex(pvIndex_Entry - 1).Index_Type
            Case "F"
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
            Case "S"
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 &
                    vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text &
                            vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                    Case "N"
                End Select
            Case "M"
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 &
                    vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text &
                        vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                    Case "N"
                End Select
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text &
                            vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                    Case "N"
                End Select
            Case "L"
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 &
                    vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text &
                            vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                    Case "N"
                End Select
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text &
                            vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                    Case "N"
                End Select
        End Select

        ' Status "A" takes colors either from the option colors chosen by ID or, with Color_Mode
        ' "S", from the ARGB components stored in the entry. Any other Color_Mode keeps the
        ' current colors.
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
                        ' Color.FromArgb takes alpha, red, green and blue in that order and throws
                        ' ArgumentException if any component is outside 0 to 255.
                        Friend_Index_Button.BackColor = Color.FromArgb(
                            dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                            dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                            dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                            dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(
                            dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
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

        ' Image_Number is 1-based into whichever icon table Image_ID selects.
        pviButtonNumber = dtIndex(pvIndex_Entry - 1).Image_Number
        ' Check "C" takes priority over everything else, then status "D", then Image_ID. For
        ' example, Check " ", Status "A", Image_ID "F" and Image_Number 3 show
        ' dtIcon_Folder(2).Image. An unknown Image_ID clears the image.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "A"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pviButtonNumber - 1).Image
                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pviButtonNumber - 1).Image
                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = dtImage(pviButtonNumber - 1).Image
                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pviButtonNumber - 1).Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select

Edit_Exit:
    End Sub

    ''' <summary>
    ''' The click work is kept in its own procedure so that mode "E" can reach it through
    ''' PerformClick.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Acts on the entry by status, then by ID. Status "D" shows a message and exits. Statuses "A"
    ''' and "H" continue. ID "F" opens the folder in the main filer, "L" starts the path through the
    ''' shell, and "D" opens it with the program from dtParg_Icon or with Explorer. Every path
    ''' except ID "F" ends by asking the main form to close the index.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
            Case "D"
                ' The message is placed at the form's top, 100 pixels to the right, with a width
                ' of 300. The other messages in this file use a width of 350.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                    "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                GoTo Edit_Exit
            Case Else
                GoTo Edit_Exit
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).ID
            Case "F"
                ' These four dtDrop_Index globals are the input that
                ' Friend_Main_Public_Sub_DragDrop_Proc_Sub reads. The same values are set after
                ' file operations further down.
                dtDrop_Index_Status = "N"
                dtDrop_Index_Mode = "P"
                dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                dtDrop_Index_Entry = 1
                Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                Call Friend_Module_History_Data_Update()
                ' Exit Sub skips the close request at Edit_Exit, so the index stays open after
                ' opening a folder.
                Exit Sub
            Case "L"
                Try
                    ' History is recorded only when Process.Start does not throw, because the
                    ' update sits after it inside the Try.
                    Process.Start(dtIndex(pvIndex_Entry - 1).Path)

                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                    Call Friend_Module_History_Data_Update()

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                        "登録されたショートカットにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "D"
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                    Case "P"
                        ' Image_Number selects the program in dtParg_Icon, also 1-based. The
                        ' entry's path is wrapped in quotes so that a path containing spaces
                        ' reaches that program as one argument.
                        dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                        Try
                            Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")

                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()

                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                "登録されたファイルにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case Else
                        Try
                            ' Any other Image_ID hands the path to EXPLORER.EXE as its argument.
                            Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()

                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                "登録されたファイルにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                End Select
            Case Else
        End Select


' Reached after statuses other than "A" and "H" and after every ID except "F", including failed
' launches.
Edit_Exit:

        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and " " and copies the new value to the dtFolder_Data_Dmy record
    ''' named by Folder_Entry (1-based), so both arrays stay the same. It then redraws so that the
    ''' check image appears or disappears.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                dtIndex(pvIndex_Entry - 1).Check = " "
            Case Else
                dtIndex(pvIndex_Entry - 1).Check = "C"
        End Select
        Dim Folder_Entry As Integer
        Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(Folder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' A right click on the image button is handed to Friend_Main_Public_Sub_Left_Button_Proc_Sub
    ''' on the main form. A right click on the text button opens this form's own menu instead.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End Select
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                Call Friend_Index_Button_MouseDown_Sub_Proc()
        End Select

    End Sub

    ''' <summary>
    ''' Builds a right-click menu for the entry's dtFolder_Data_Dmy record, shows it modally, turns
    ''' dtLeft_Form_Select into a request string and carries that request out. An ID other than "P"
    ''' or "F" leaves the request empty, so nothing runs.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim FileStart As New ProcessStartInfo()

        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        ' For ID "P", dtLeft_Form_Req_Menu_Entry becomes 8 when
        ' Friend_Module_Registry_Sub_Cooperation_Input leaves drCooperation_Entry above 0, and 7
        ' otherwise. All eight menu texts are filled either way.
        Select Case dtFile_Call_Index_ID
            Case "P"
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
                ' The request is preset to "Skip", so a selection of 0, 1 or any unmatched value
                ' matches no action below. A selection is one more than its menu index: for
                ' example, 4 picks menu(3) and gives "Delete".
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

            ' For ID "F", the request stays "" unless selection 2 to 5 is chosen, and again a
            ' selection maps to menu index minus one.
            Case "F"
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
        End Select

        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved through the registry before the new Friend_of_Filer.exe
                ' process starts with the arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                FileStart.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                FileStart.Arguments = "2 REG"
                Try
                    Process.Start(FileStart)

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                        "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Goto Filer"
                Try
                    ' This branch opens dtIndex's Path, while New Filer uses the path from
                    ' dtFolder_Data_Dmy.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                        "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The rename dialog receives the entry's bounds through globals. An empty
                        ' dtFile_ReName_File_Name after it closes marks the request "SKIP" and
                        ' leaves without opening the file access form.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            GoTo Edit_Exit
                        End If
                    Case "Paste"
                        ' Paste targets the folder of the entry's dtFolder_Data_Dmy record.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                ' Friend_File_Access_Form performs the requested operation modally and reports
                ' through dtFile_IO_Status. Only "N" shows the completion message, which includes
                ' dtFile_Call_Reqest_Msg.
                Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbNewLine &
                        "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' After Delete, ReName or Paste, the main filer is sent dtFolder_Call_Path through
                ' the same drop globals. Copy and Cut do not trigger this.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
        End Select


' Unlike the left-click path, this procedure never asks the main form to close the index.
Edit_Exit:
    End Sub

End Class
