''' <summary>
''' Shows one index entry as a small window with a text button and an image button, taking its
''' place, size and content from the shared dtIndex entry whose 1-based number and mode come from
''' dtIndex_Form_011_Entry and dtIndex_Form_011_Mode. Load and Friend_Index_011_Control both read
''' those two values, reposition the window and call Friend_Image_SetUP to draw the text, colors and
''' icon. Other code drives the open form by setting the shared entry and mode and then calling
''' Friend_Index_011_Control. A left click opens the entry's path, the image button toggles a check
''' mark, and a right click runs a file-operation menu through shared dt variables and modal
''' dialogs.
''' </summary>
Public Class Friend_Index_011_Form
    ''' <summary>
    ''' 1-based number of the dtIndex entry this form shows, so every access subtracts 1 (entry 1
    ''' reads dtIndex(0)).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Single-letter request code that picks what Load or Friend_Index_011_Control does after
    ''' repositioning.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' Requires dtIndex_Form_011_Entry and dtIndex_Form_011_Mode to be set before the form loads,
    ''' because they are copied here and not passed in.
    ''' </summary>
    Private Sub Friend_Index_011_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pvIndex_Entry = dtIndex_Form_011_Entry
        pvIndex_Mode = dtIndex_Form_011_Mode

        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        ' Position and size are copied from the entry, so the window sits exactly over the layout
        ' rectangle stored for this index.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        Text = "Friend_of_Filer_Index_011(" & dtProgram_Process_ID & ")"

        ' Content is drawn before the mode switch, so a collapsed form still has its text, colors
        ' and icon.
        Call Friend_Image_SetUP()

        ' "C" shrinks the window to a 24-pixel-wide strip but leaves the entry's stored Width
        ' untouched, so a later "O" can restore the full width; the mode letter is written back to
        ' dtIndex so other code can see the current state.
        Select Case pvIndex_Mode
            Case "C"
                Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select


    End Sub
    ''' <summary>
    ''' Entry point for other forms: they set dtIndex_Form_011_Entry and dtIndex_Form_011_Mode
    ''' first, and this method re-reads them, so one form instance can be pointed at another entry.
    ''' </summary>
    Public Sub Friend_Index_011_Control()

        pvIndex_Entry = dtIndex_Form_011_Entry
        pvIndex_Mode = dtIndex_Form_011_Mode

        ' Geometry is reset from dtIndex on every call, so even an unrecognised mode that exits
        ' early still moves and resizes the window.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O"
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' "S" only recolors the text button with the selection colors; a later "R" redraw puts
            ' back the entry's own colors.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            ' "P" runs the image button's click handler, which toggles the check mark and redraws.
            Case "P"
                Call Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            ' Mode is set to "O" before the click, because the click handler may call the main
            ' form's close request, which then sees this index as open.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()
            ' The form is closed and then disposed, so the instance cannot be shown again after
            ' "T".
            Case "T"
                Close()
                MyBase.Dispose()
            Case "Q"
                'None
            Case Else
                ' Any other code, including "C", only gets the repositioning done above.
                Exit Sub

        End Select

    End Sub


    ''' <summary>
    ''' Builds the text button's font, text and colors and the image button's picture from the
    ''' current dtIndex entry; called on load, on "R", and after every check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim dFnt As Font
        Dim dFntImg As Font
        ' The old fonts are kept so they can be disposed after the new ones are assigned.
        dFnt = Friend_Index_Button.Font
        dFntImg = Friend_Index_Image_Button.Font

        ' dtOption_Select_25 picks the text size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt, all
        ' bold.
        Select Case dtOption_Select_25
            Case Is = 0
                Friend_Index_Button.Font = New System.Drawing.Font(dFnt.FontFamily, 9, System.Drawing.FontStyle.Bold)
            Case Is = 1
                Friend_Index_Button.Font = New System.Drawing.Font(dFnt.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
            Case Is = 2
                Friend_Index_Button.Font = New System.Drawing.Font(dFnt.FontFamily, 10, System.Drawing.FontStyle.Bold)
            Case Else
                ' An out-of-range setting, say 5, is written back as 0, so the shared option is
                ' corrected as well as the font.
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New System.Drawing.Font(dFnt.FontFamily, 9, System.Drawing.FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New System.Drawing.Font(dFntImg.FontFamily, 7.25)
        ' A control with no font of its own returns its parent's Font object, so the old font is
        ' disposed only when it is neither the form's font nor still in use; disposing a shared
        ' font would break the form's text.
        If dFnt IsNot Font AndAlso dFnt IsNot Friend_Index_Button.Font Then
            dFnt.Dispose()
        End If
        ' The image button's old font is also checked against dFnt, so an object already disposed
        ' above is not disposed again.
        If dFntImg IsNot Font AndAlso dFntImg IsNot dFnt AndAlso dFntImg IsNot Friend_Index_Image_Button.Font Then
            dFntImg.Dispose()
        End If

        ' Only statuses A, D and H are drawn; for any other status the text, colors and image keep
        ' whatever they had before.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A", "D", "H"
                Dim iIcon_Entry As Integer
                ' Text lines are joined with CRLF by Index_Type; for example, type "M" with
                ' Comment_Line "Y" and Fuka_Line "N" gives Button_01, Button_02 and Button_03 on
                ' three lines, and an unknown type leaves the old text.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case Is = "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case Is = "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is = "N"
                            Case Is = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case Is = "M"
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
                    Case Is = "L"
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

                ' Colors depend on status: A uses the entry's own colors, while H and D always use
                ' the fixed hold and delete colors.
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case Is = "A"
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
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
                            ' Color_Mode "S" builds both colors from the ARGB components stored in
                            ' the entry, and Color.FromArgb throws if any of them is outside 0 to
                            ' 255; a Color_Mode other than "N" or "S" leaves the colors unchanged.
                            Case Is = "S"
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

                ' Image_Number is 1-based, like the entry number, so it also has 1 subtracted when
                ' it indexes the icon arrays.
                iIcon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                ' A checked entry always shows image list picture 9, before status is considered;
                ' otherwise status D shows picture 7 and any other status shows the icon selected
                ' by Image_ID and Image_Number.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case Is = "C"

                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case Is = "D"

                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case Is = "A"

                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(iIcon_Entry - 1).Image
                                    Case Is = "F"

                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(iIcon_Entry - 1).Image
                                    Case Is = "I"

                                        Friend_Index_Image_Button.BackgroundImage = dtImage(iIcon_Entry - 1).Image
                                    Case Is = "P"

                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(iIcon_Entry - 1).Image
                                    Case Else

                                        ' An unknown Image_ID clears the picture instead of
                                        ' keeping an old one.
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select


    End Sub


    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub
    ''' <summary>
    ''' Acts on the entry by status and ID, and finally asks the main filer form to close the index,
    ''' except for the folder case, which returns early.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case Is = "A", "H"

                ' ID "F" hands the path to the main filer form through the shared drop variables
                ' and records it in history, then exits, so the close request at the end is
                ' skipped.
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case Is = "F"
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        Exit Sub

                    Case Is = "L"
                        Try
                            ' ID "L" passes the path straight to Process.Start, so the system
                            ' opens it with its associated program; history is updated only if the
                            ' start succeeds.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)

                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try

                    ' For ID "D", Image_ID "P" launches the program stored in dtParg_Icon at this
                    ' entry's Image_Number with the quoted path as its argument, and any other
                    ' Image_ID opens the path in Explorer.
                    Case Is = "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case Is = "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The path is wrapped in double quotes so a path containing
                                    ' spaces reaches the program as one argument.
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try


                        End Select
                End Select

            ' A deleted entry is not launched; it only shows a warning and then falls through to
            ' the close request.
            Case Is = "D"
                dtShort_Mag_Top = Top
                dtShort_Msg_Left = Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        ' Reached after every status other than the folder case, including failed launches and
        ' statuses other than A, H and D.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles the check mark between "C" and a space, copies it into the matching
    ''' dtFolder_Data_Dmy row, and redraws so the image shows or drops check picture 9.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Dim wFolder_Entry As Integer
        wFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' Folder_Entry is the 1-based row in dtFolder_Data_Dmy behind this index, so the check
        ' stays in step between the two tables.
        dtFolder_Data_Dmy(wFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()

    End Sub
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only a right press is handled here; a left press becomes the Click event, which toggles
        ' the check.
        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
            Exit Sub
        End If
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' A left press is left to the Click event, which opens the entry; only the right button
        ' opens the menu.
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub

    ''' <summary>
    ''' Shows a right-click menu for the folder or file behind this index and carries out the chosen
    ''' action through shared dt request variables.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim psi As New ProcessStartInfo()

        ' The request is cleared first, so an ID other than "P" or "F", or a menu choice that maps
        ' to nothing, falls through every case below and does nothing.
        dtFile_Call_Reqest = ""

        ' The ID and file name come from dtFolder_Data_Dmy, not dtIndex, so the menu follows the
        ' folder table row linked to this index.
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            Case Is = "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' Eight menu lines are always filled, but the count is set to 8 only when the
                ' registry read gives drCooperation_Entry above 0; otherwise it is 7, which leaves
                ' out the paste item.
                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
                    dtLeft_Form_Req_Menu_Entry = 7
                End If
                dtLeft_Form_Title = "インデックス右クリックメニュー"
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"          '1
                dtLeft_Form_Menu(1) = "・新たなファィラーで開く　"          '2
                dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く　"     '3
                dtLeft_Form_Menu(3) = "・フォルダの削除　"             '4
                dtLeft_Form_Menu(4) = "・フォルダのコピー　"            '5
                dtLeft_Form_Menu(5) = "・フォルダのリネーム　"           '6
                dtLeft_Form_Menu(6) = "・フォルダの切り取り　"           '7
                dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け　"      '8

                dtLeft_Form_Req_Top = Top
                dtLeft_Form_Req_Left = Left + 250

                ' The menu is shown modally and the choice comes back in dtLeft_Form_Select as the
                ' 1-based number in the trailing comments, so 1 is the close item.
                Call Friend_Left_Menu_Form.ShowDialog()

                ' The default "Skip" matches none of the requests below, so choice 1 or any
                ' unmapped value does nothing.
                dtFile_Call_Reqest = "Skip"

                Select Case dtLeft_Form_Select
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

            ' The file menu has five items numbered differently from the folder menu, so here
            ' choice 2 means delete rather than open in a new filer.
            Case Is = "F"

                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"          '1
                dtLeft_Form_Menu(1) = "・ファイルの削除　"             '2
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"            '3
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"           '4
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"           '5

                dtLeft_Form_Req_Top = Top
                dtLeft_Form_Req_Left = Left + 250

                Call Friend_Left_Menu_Form.ShowDialog()

                Select Case dtLeft_Form_Select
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

                End Select

        End Select

        Select Case dtFile_Call_Reqest
            Case Is = "New Filer"
                ' The folder path is saved to the registry before the new process starts, so the
                ' saved value exists by the time it runs.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                ' A second copy of the program is started from dcProgram_Home_Dir with the
                ' arguments "2 REG".
                psi.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                psi.Arguments = "2 REG"
                Try
                    Process.Start(psi)
                Catch ex As Exception
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case Is = "Goto Filer"
                Try
                    ' This opens the dtIndex path in Explorer, while the other actions use the
                    ' dtFolder_Data_Dmy path.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            ' Each file operation goes through the modal Friend_File_Access_Form; rename and paste
            ' first set up the extra inputs it needs.
            Case Is = "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case Is = "ReName"
                        ' The rename dialog gets the index rectangle so it can place itself over
                        ' this entry.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Call Friend_Menu_ReName_Form.ShowDialog()
                        ' An empty new name means the rename was abandoned, so the method leaves
                        ' before the file access dialog is shown.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case Is = "Paste"
                        ' Paste targets the folder of the linked dtFolder_Data_Dmy row.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                End Select

                Call Friend_File_Access_Form.ShowDialog()

                ' A success message is shown only when the dialog reports dtFile_IO_Status "N";
                ' any other status shows no message here.
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf &
                                  "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy and Cut do not refresh the main filer; every other request reaching this
                ' point makes it reload dtFolder_Call_Path.
                Select Case dtFile_Call_Reqest
                    Case Is = "Copy", "Cut", "SKIP"

                    Case Else

                        ' The refresh reuses the drop path of the main filer form, with the same
                        ' status, mode and entry values that the folder click uses.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select


        End Select

    End Sub
End Class
