' Shows one registered index entry as a small form with a text button and an image button, taking
' its position, size, label and colours from the shared dtIndex table. The caller picks the entry
' and the command by setting dtIndex_Form_020_Entry and dtIndex_Form_020_Mode before loading the
' form or calling Friend_Index_020_Control, and both globals are read again on every call. A left
' click on the text button opens the entry's folder in the main filer or launches its file or
' shortcut. A right click offers a modal menu of folder and file operations, which are carried out
' through the main form and the file access dialog. The image button toggles a check mark that is
' copied into dtFolder_Data_Dmy.
Option Explicit On

Imports System.Windows.Forms

Imports Friend_of_Filer.Friend_Module_Table
Imports Friend_of_Filer.Friend_Module_Registry_Process
Imports Friend_of_Filer.Friend_Module_Access_History
Imports Friend_of_Filer.Friend_Module_Drag_Drop


Public Class Friend_Index_020_Form

    ''' <summary>
    ''' 1-based position of this form's record in dtIndex, so every access subtracts 1 and entry 1
    ''' reads dtIndex(0). It is copied from the global at load and on each control call, and the
    ''' event handlers use this copy until the next call.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Single-letter command last received: C or O at load, and O, S, R, P, G, E, T or Q through
    ''' Friend_Index_020_Control.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' Takes the entry and mode from the globals, applies the option colours and the record's
    ''' geometry, draws the label and icon, and then lets the mode set the final width.
    ''' </summary>
    Private Sub Friend_Index_020_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Both globals must hold valid values before the form is shown, because the entry is used
        ' at once as an array index.
        pvIndex_Entry = dtIndex_Form_020_Entry
        pvIndex_Mode = dtIndex_Form_020_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Geometry is copied from the record, and Close mode below overrides only the width.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' Adding the process ID to the caption gives each running instance its own window title.
        Me.Text = "Friend_of_Filer_Index_020(" & dtProgram_Process_ID & ")"

        Call Friend_Image_SetUP()

        Select Case pvIndex_Mode
            ' Close mode keeps the record's top, left and height but narrows the form to 24
            ' pixels. It also writes C into the record's Mode, so code that reads the table sees
            ' the collapsed state.
            Case "C" 'Close Mode
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O" 'Open Mode
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Exit Select
        End Select

    End Sub

    ''' <summary>
    ''' Public entry point used by other forms once this one is loaded. It reloads the entry and
    ''' command from the globals, reapplies the record's geometry and then runs the command.
    ''' </summary>
    Public Sub Friend_Index_020_Control()

        pvIndex_Entry = dtIndex_Form_020_Entry
        pvIndex_Mode = dtIndex_Form_020_Mode

        ' Geometry is reset from the record on every call, before any command runs, so each
        ' command starts from the record's stored size.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O" 'Open Mode
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Exit Select

            ' The selection colours stay until something redraws the form. An R command runs
            ' Friend_Image_SetUP, which sets the colours again from the status.
            Case "S" 'Selected Imaged
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
                Exit Select

            Case "R" 'Recheck Imaged
                Friend_Image_SetUP()
                Exit Select

            ' Raises the image button's Click, so the check toggle and its copy into
            ' dtFolder_Data_Dmy run just as for a user click.
            Case "P" 'Image Command
                Friend_Index_Image_Button.PerformClick()
                Exit Select

            ' Opens the same right-click menu as a right mouse press on the index button.
            Case "G" 'Index Command
                Call Friend_Index_Button_MouseDown_Sub_Proc()
                Exit Select

            ' Mode is set to O before the click, so the record reads as open while the left-click
            ' action runs.
            Case "E" 'Index User Menu Command
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
                Exit Select

            ' Closes and disposes the form, so this instance cannot take further commands.
            Case "T"
                Me.Close()
                MyBase.Dispose()

            ' Q is accepted and does nothing beyond the geometry reset above.
            Case "Q"

        End Select

    End Sub

    ''' <summary>
    ''' Sets the button fonts for every record. Only records whose Status is A, D or H also get
    ''' their label, colours and icon built; for other statuses the earlier label, colours and icon
    ''' stay in place.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        '============ フォルダーの書き出し ===========================
        Dim pvImage_Number As Integer

        Dim wkFont_Button As Font = Friend_Index_Button.Font
        Dim wkFont_Image_Button As Font = Friend_Index_Image_Button.Font

        ' Option 0, 1 and 2 give 9, 9.5 and 10 point bold. Any other value is written back as 0,
        ' so an option of 5 becomes 0 from now on and gives 9 point.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New System.Drawing.Font(wkFont_Button.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New System.Drawing.Font(wkFont_Button.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New System.Drawing.Font(wkFont_Button.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New System.Drawing.Font(wkFont_Button.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button always gets 7.25 point in its current family, whatever the option.
        Friend_Index_Image_Button.Font = New System.Drawing.Font(wkFont_Image_Button.FontFamily, 7.25)
        ' A replaced font is disposed only when it is neither the form's own font nor still
        ' assigned to the button, so a font shared with the form is never released.
        If wkFont_Button IsNot Me.Font AndAlso wkFont_Button IsNot Friend_Index_Button.Font Then wkFont_Button.Dispose()
        If wkFont_Image_Button IsNot Me.Font AndAlso wkFont_Image_Button IsNot Friend_Index_Image_Button.Font Then wkFont_Image_Button.Dispose()

        ' Statuses other than A, D and H jump to the end, skipping the label, colours and icon.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"

            Case Else
                GoTo NEXT_REC
        End Select

        ' Label lines are joined with CR LF. F shows Button_01 only, and S adds Button_02 and, if
        ' Fuka_Line is Y, Button_04. M and L add Button_02, then Button_03 if Comment_Line is Y,
        ' then Button_04 if Fuka_Line is Y. For example, type M with Comment_Line Y and Fuka_Line
        ' N gives three lines: 01, 02, 03. Any other type leaves the text unchanged.
        Select Case dtIndex(pvIndex_Entry - 1).Index_Type
            Case "F"
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
            Case "S"
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) _
                                           & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) _
                                                   & dtIndex(pvIndex_Entry - 1).Button_04
                End Select
            Case "M"
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) _
                                           & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) _
                                                   & dtIndex(pvIndex_Entry - 1).Button_03
                End Select
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) _
                                                              & dtIndex(pvIndex_Entry - 1).Button_04
                End Select
            Case "L"
                Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) _
                                             & dtIndex(pvIndex_Entry - 1).Button_02
                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) _
                                                        & dtIndex(pvIndex_Entry - 1).Button_03
                End Select
                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "Y"
                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) _
                                                              & dtIndex(pvIndex_Entry - 1).Button_04
                End Select
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                ' Colour mode N takes the option colours by ID: F for folders, L for shortcuts,
                ' anything else for files. Mode S uses the record's own ARGB values, and any other
                ' mode leaves the colours as they were.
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
                        ' Each of the four channels comes from the record, and Color.FromArgb
                        ' throws if any of them lies outside 0 to 255.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                                                            dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                                                            dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                                                            dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                                                            dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                                                            dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                                                            dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select

            ' Hold and delete statuses use fixed option colours whatever the colour mode.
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

        ' Image_Number is also 1-based and is used only by the Image_ID branch below.
        pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number
        ' A checked record shows image 9 of the main form's list and stops here, so the check
        ' takes priority over a D status and over the record's own icon.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C" 'images Control.
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                Exit Sub
        End Select

        ' A deleted record shows image 7 of the main form's list instead of its own icon.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "D"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                Exit Sub
        End Select

        ' Image_ID picks one of four icon tables. For example, A with Image_Number 3 shows
        ' dtIcon_ABC(2). An unknown ID clears the image.
        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
            Case "A"
                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_Number - 1).Image
            Case "F"
                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvImage_Number - 1).Image
            Case "I"
                Friend_Index_Image_Button.BackgroundImage = dtImage(pvImage_Number - 1).Image
            Case "P"
                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvImage_Number - 1).Image
            Case Else
                Friend_Index_Image_Button.BackgroundImage = Nothing
        End Select
' Jump target used when the status needs no label, colours or icon.
NEXT_REC:
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) _
                Handles Friend_Index_Button.Click
        ' A left click runs the action for the entry's type.
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Runs the record's action by ID. A folder is opened in the main filer and the index stays
    ''' open. Files and shortcuts are launched and then the main form is asked to close the index. A
    ''' deleted record only shows a warning before that close request.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' A and H go on to the action. D jumps to the deleted-shortcut warning, and any other
        ' status goes straight to the close request.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"

            Case "D"
                GoTo EXIT_CASE
            Case Else
                GoTo EXIT_SUB
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).ID
            Case "F"
                ' These drop globals are read by the main form's drag-drop routine, which receives
                ' the folder path with status N, mode P and entry 1, just as for a dropped item.
                dtDrop_Index_Status = "N"
                dtDrop_Index_Mode = "P"
                dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                dtDrop_Index_Entry = 1

                Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                ' History is updated only after the main form has taken the path.
                dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                Call Friend_Module_History_Data_Update()
                ' Leaving here skips the close request, so opening a folder leaves the index in
                ' place.
                Exit Sub

            Case "L"
                Try
                    ' Starting the path alone lets the shell open it with its association. If the
                    ' start throws, the history update is skipped and a warning appears next to
                    ' the form.
                    System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                    Call Friend_Module_History_Data_Update()
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) _
                                  & "登録されたショートカットにアクセスできません。"
                    Call Friend_of_Filer.Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "D"
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                    ' Image_ID P means the record is tied to a registered program. That program's
                    ' path from dtParg_Icon is started, with the file path in quotes so spaces
                    ' survive as one argument.
                    Case "P"
                        dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                        Try
                            System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path,
                                                             """" & dtIndex(pvIndex_Entry - 1).Path & """")
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) _
                                          & "登録されたファイルにアクセスできません。"
                            Call Friend_of_Filer.Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case Else

                        Try
                            ' Without a registered program the path is passed to Explorer, which
                            ' opens it.
                            System.Diagnostics.Process.Start("EXPLORER.EXE",
                                     dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) _
                                          & "登録されたファイルにアクセスできません。"
                            Call Friend_of_Filer.Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                End Select
            Case Else
                GoTo EXIT_SUB
        End Select
        ' Launches of both kinds, and unknown IDs, end with the close request.
        GoTo EXIT_SUB
' Reached only for status D; the warning is shown and then control falls through to the close
' request.
EXIT_CASE:
        dtShort_Mag_Top = Me.Top
        dtShort_Msg_Left = Me.Left + 100
        dtShort_Msg_Width = 300
        dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) _
                      & "削除されたショートカットです。"
        Call Friend_of_Filer.Friend_Short_Msg_Form.Friend_Short_Msg_Control()
' Asks the main form to close the index, after every path except the folder branch.
EXIT_SUB:
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles the record's Check between C and a space on each click, copies it to the folder data
    ''' and redraws the icon.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) _
                Handles Friend_Index_Image_Button.Click

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        ' Folder_Entry is 1-based, so the matching folder row is at Folder_Entry - 1, and both
        ' tables keep the same check value.
        Dim wkFolder_Entry As Integer = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(wkFolder_Entry - 1).Check =
            dtIndex(pvIndex_Entry - 1).Check

        ' Redrawing shows the check image while Check is C, or the normal icon once it is cleared.
        Call Friend_Image_SetUP()

    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) _
                Handles Friend_Index_Image_Button.MouseDown

        ' Only the right button is passed to the main form's routine; left clicks are left to the
        ' Click handler.
        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        End If
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) _
                Handles Friend_Index_Button.MouseDown

        ' A right press opens the operation menu; the left button is handled by Click.
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()

        End If
    End Sub

    ''' <summary>
    ''' Builds a modal menu for the folder row tied to this index, turns the choice into a request
    ''' word in dtFile_Call_Reqest and then carries it out. It can open the folder in a new filer or
    ''' in Explorer, or pass delete, copy, rename, cut or paste to the file access dialog.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()


        Dim wkStartInfo As New ProcessStartInfo

        ' The request is cleared first, so a stale word from an earlier call cannot run if no
        ' branch sets a new one.
        dtFile_Call_Reqest = ""

        ' The row's ID decides which menu appears, and its file name is kept for the rename and
        ' file operations.
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            Case "P"

                ' Reads the cooperation setting from the registry. When drCooperation_Entry is
                ' above 0 the menu shows 8 entries including paste; otherwise it shows 7 and the
                ' paste entry stays hidden.
                Call Friend_Module_Registry_Sub_Cooperation_Input()

                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
                    dtLeft_Form_Req_Menu_Entry = 7
                End If
                dtLeft_Form_Title = "インデックス右クリックメニュー"
                ' Each entry ends with Chr(&H3000), the ideographic full-width space.
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる" & Chr(&H3000)
                dtLeft_Form_Menu(1) = "・" & "新たなファィラーで開く" & Chr(&H3000)
                dtLeft_Form_Menu(2) = "・" & "Windowsのファイラーで開く" & Chr(&H3000)
                dtLeft_Form_Menu(3) = "・" & "フォルダの削除" & Chr(&H3000)
                dtLeft_Form_Menu(4) = "・" & "フォルダのコピー" & Chr(&H3000)
                dtLeft_Form_Menu(5) = "・" & "フォルダのリネーム" & Chr(&H3000)
                dtLeft_Form_Menu(6) = "・" & "フォルダの切り取り" & Chr(&H3000)
                dtLeft_Form_Menu(7) = "・" & "フォルダ、ファイルの貼り付け" & Chr(&H3000)

                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                ' The menu is modal, so dtLeft_Form_Select already holds the choice when
                ' ShowDialog returns.
                Friend_of_Filer.Friend_Left_Menu_Form.ShowDialog()

                ' Presetting Skip means closing the menu or choosing its close entry matches no
                ' request below.
                dtFile_Call_Reqest = "Skip"
                ' Select values run one above the menu positions: 2 picks menu(1), a new filer,
                ' and 8 picks menu(7), paste. 0 and 1 do nothing.
                Select Case dtLeft_Form_Select
                    Case 0, 1
                        ' Nothing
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

            ' File rows get a five-entry menu with the same offset: 2 for delete up to 5 for cut.
            ' No preset is needed because the request was cleared above.
            Case "F"
                dtLeft_Form_Req_Menu_Entry = 5

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる" & Chr(&H3000)
                dtLeft_Form_Menu(1) = "・" & "ファイルの削除" & Chr(&H3000)
                dtLeft_Form_Menu(2) = "・" & "ファイルのコピー" & Chr(&H3000)
                dtLeft_Form_Menu(3) = "・" & "ファイルのリネーム" & Chr(&H3000)
                dtLeft_Form_Menu(4) = "・" & "ファイルの切り取り" & Chr(&H3000)

                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250

                Friend_of_Filer.Friend_Left_Menu_Form.ShowDialog()
                Select Case dtLeft_Form_Select
                    Case 0, 1
                        ' Nothing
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

                    Case Else

                End Select

            Case Else
        End Select

        ' Runs the chosen request; an empty request or Skip matches nothing.
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved to the registry before the launch, so it is already
                ' stored when the second copy of the program starts with the arguments 2 REG.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                wkStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                wkStartInfo.Arguments = "2" & " " & "REG"
                Try
                    System.Diagnostics.Process.Start(wkStartInfo)

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) _
                                  & "登録されたフォルダにアクセスできません。"
                    Call Friend_of_Filer.Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Goto Filer"
                Try
                    ' Opens the index record's path in Explorer rather than the folder row's path.
                    System.Diagnostics.Process.Start("EXPLORER.EXE",
                                                     dtIndex(pvIndex_Entry - 1).Path)

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) _
                                  & "登録されたフォルダにアクセスできません。"
                    Call Friend_of_Filer.Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Delete", "Copy", "ReName", "Cut", "Paste"

                Select Case dtFile_Call_Reqest
                    Case "ReName"

                        ' The rename form receives the index's position and size so it can open
                        ' over the index.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                        Call Friend_of_Filer.Friend_Menu_ReName_Form.ShowDialog()
                        ' An empty new name ends the request before the file access dialog opens,
                        ' so nothing is renamed.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If

                    Case "Paste"
                        ' Paste writes into the folder row's own path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                End Select
                ' The file access dialog carries out the request from the shared globals while
                ' this form waits.
                Call Friend_of_Filer.Friend_File_Access_Form.ShowDialog()

                ' Status N is reported as success, with the operation name in the message.
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & Chr(13) & Chr(10) _
                                  & "リクエストを実行しました。"
                    Call Friend_of_Filer.Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' The main filer is refreshed from dtFolder_Call_Path through the drag-drop
                ' routine only after delete, rename or paste; copy and cut leave it as it is.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"

                    Case Else
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
            Case Else
        End Select

    End Sub


End Class
