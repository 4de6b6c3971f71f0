' Shows one index tab of the filer as a small window bound to a single 1-based slot of the shared
' dtIndex table. Other code places the slot number and a mode letter in dtIndex_Form_036_Entry and
' dtIndex_Form_036_Mode before loading the form or calling Friend_Index_036_Control.
' Friend_Image_SetUP renders the slot (font, caption lines, colours by status and colour mode,
' icon), so it is run again after any change to the slot. A click on the main button opens the
' slot's target and then calls the main form's close request; a click on the icon toggles the
' slot's check mark. A right click opens a menu whose choice travels through the dtFile_Call_*
' globals to the rename and file-access dialogs.
Imports System.IO
Imports System.Runtime.CompilerServices
Imports Microsoft.Win32

Public Class Friend_Index_036_Form
    ''' <summary>
    ''' 1-based number of the dtIndex slot this window shows; every access subtracts one, so entry 1
    ''' reads dtIndex(0). It is read again from dtIndex_Form_036_Entry on load and on every control
    ''' call.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_036_Mode; it chooses what Load and
    ''' Friend_Index_036_Control do after the window has been placed.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' The slot number must be taken first, because the placement code and Friend_Image_SetUP both
    ''' index dtIndex with pvIndex_Entry.
    ''' </summary>
    Private Sub Friend_Index_036_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_036_Entry
        pvIndex_Mode = dtIndex_Form_036_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Position and size come from the slot record, so the window opens exactly where that
        ' index tab was laid out.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The caption includes dtProgram_Process_ID, so windows from separately running instances
        ' carry different captions.
        Me.Text = "Friend_of_Filer_Index_036(" & dtProgram_Process_ID & ")"

        ' The caption, colours and icon are rendered before the mode is applied; mode C then only
        ' narrows the window that is already drawn.
        Call Friend_Image_SetUP()

        ' Mode C collapses the window to a 24-pixel strip and records C in the slot, while O keeps
        ' the slot's full width and records O. Any other letter leaves the slot's Mode unchanged.
        Select Case pvIndex_Mode
            Case = "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case = "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub
    ''' <summary>
    ''' Public entry for a window that already exists. Callers set the two globals first, because
    ''' this method reads them again and resets position and size from the slot on every call before
    ''' acting on the letter.
    ''' </summary>
    Public Sub Friend_Index_036_Control()

        pvIndex_Entry = dtIndex_Form_036_Entry
        pvIndex_Mode = dtIndex_Form_036_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' O restores the width and records O; S switches the main button to selection colours
        ' only; R re-renders after the slot has changed; P behaves like an icon click and toggles
        ' the check mark; G opens the right-click menu without a mouse event.
        Select Case pvIndex_Mode
            Case = "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case = "S"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case = "R"
                Call Friend_Image_SetUP()
            Case = "P"
                Call Friend_Index_Image_Button.PerformClick()
            Case = "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            ' E records the slot as open and then runs the main button's click path. That path
            ' ends with the main form's close request unless the slot is a folder (ID F).
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()
            ' T closes and disposes the window, so this instance must not be used again after this
            ' call.
            Case = "T"
                Me.Close()
                Me.Dispose()
            ' Q matches but does nothing, the same as any unlisted letter.
            Case = "Q"
        End Select

    End Sub
    ''' <summary>
    ''' Renders the slot onto the two buttons. It may run many times per window (from Load, from
    ''' modes R and P, and after a check toggle), so it replaces fonts, text, colours and image on
    ''' every call.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim wkFont01 As System.Drawing.Font
        Dim wkFont02 As System.Drawing.Font

        ' The current fonts are held so they can be released once their replacements have been
        ' assigned.
        wkFont01 = Friend_Index_Button.Font
        wkFont02 = Friend_Index_Image_Button.Font

        ' Font size from option 25: 0 gives 9 point, 1 gives 9.5 and 2 gives 10, all bold.
        Select Case dtOption_Select_25
            Case Is = 0
                Friend_Index_Button.Font = New Font(wkFont01.FontFamily, 9, FontStyle.Bold)
            Case Is = 1
                Friend_Index_Button.Font = New Font(wkFont01.FontFamily, 9.5, FontStyle.Bold)
            Case Is = 2
                Friend_Index_Button.Font = New Font(wkFont01.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' An out-of-range setting is written back as 0 in the shared option, so later
                ' renders and other readers also use the 9-point choice.
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(wkFont01.FontFamily, 9, FontStyle.Bold)
        End Select

        Friend_Index_Image_Button.Font = New Font(wkFont02.FontFamily, 7.25)
        ' An old font is disposed only when it is neither the form's own font (which the buttons
        ' may share) nor the font the button now uses. This keeps a font that is still in use from
        ' being released.
        If wkFont01 IsNot Me.Font AndAlso wkFont01 IsNot Friend_Index_Button.Font Then wkFont01.Dispose()
        If wkFont02 IsNot Me.Font AndAlso wkFont02 IsNot Friend_Index_Image_Button.Font Then wkFont02.Dispose()

        ' Only statuses A, H and D receive a caption, colours and icon; any other status returns
        ' here and leaves the buttons as they were.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case = "A", "H", "D"
                ' Index_Type F shows only Button_01; S, M and L start with Button_01 and Button_02
                ' on two lines, and then add optional lines below them.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case = "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case = "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        ' The test against N followed by the test for Y means only a Y adds the
                        ' line; N, a blank or any other value adds nothing.
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is <> "N"
                                If dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                                End If
                        End Select
                    ' M and L build the same caption. With Comment_Line Y and Fuka_Line Y the
                    ' result is Button_01, Button_02, Button_03 and Button_04 on four lines; with
                    ' Comment_Line N the third line is Button_04.
                    Case = "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case Is <> "N"
                                If dtIndex(pvIndex_Entry - 1).Comment_Line = "Y" Then
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                                End If
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is <> "N"
                                If dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                                End If
                        End Select
                    Case = "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case Is <> "N"
                                If dtIndex(pvIndex_Entry - 1).Comment_Line = "Y" Then
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                                End If
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case Is <> "N"
                                If dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                                End If
                        End Select
                End Select
            Case Else
                Exit Sub
        End Select
        ' Status A is coloured by the slot's colour mode, H uses the hold colours and D the delete
        ' colours.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case = "A"
                ' Color_Mode N uses the theme colours chosen by ID: F for a folder, L for a
                ' shortcut, anything else for a file. S uses the slot's own ARGB numbers, and any
                ' other value keeps the current colours.
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "N"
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
                    Case "S"
                        ' Each ARGB part must lie between 0 and 255, or Color.FromArgb throws.
                        Friend_Index_Button.BackColor = Drawing.Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Drawing.Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select
            Case = "H"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
            Case = "D"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
            Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select

        Dim wkImage_number As Integer
        ' Image_Number is 1-based like the slot number and indexes the table that Image_ID picks
        ' below.
        wkImage_number = dtIndex(pvIndex_Entry - 1).Image_Number

        ' Icon priority: a check mark (image 9 of the main form's list) wins over the deleted
        ' marker (image 7), which wins over the slot's own icon.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case = "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                Exit Sub
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case = "D"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                Exit Sub
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
            Case Is = "A"
                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkImage_number - 1).Image
            Case Is = "F"
                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wkImage_number - 1).Image
            Case Is = "I"
                Friend_Index_Image_Button.BackgroundImage = dtImage(wkImage_number - 1).Image
            Case Is = "P"
                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wkImage_number - 1).Image
            Case Else
                Friend_Index_Image_Button.BackgroundImage = Nothing
        End Select

    End Sub
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub
    ''' <summary>
    ''' Opens the slot's target by status and ID. Every path except the folder case ends with the
    ''' main form's close request, including failed starts and deleted slots.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case = "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    ' For a folder, the path is handed to the main form's
                    ' Friend_Main_Public_Sub_DragDrop_Proc_Sub through the dtDrop_Index_* globals
                    ' with entry 1 and mode P. The path is then added to history.
                    Case = "F"

                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Returning here skips the close request at the end of the method, so
                        ' opening a folder does not call it.
                        Exit Sub

                    Case = "L"
                        ' The path is started with Process.Start; history is updated only when the
                        ' start does not throw.
                        Try
                            Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As System.Exception
                            ' Failure warnings are placed 100 pixels right of this window's left
                            ' edge, 350 pixels wide.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case = "D"
                        ' For Image_ID P the program stored in dtParg_Icon for this icon number is
                        ' started, with the file path in double quotes so a path with spaces stays
                        ' one argument. Any other icon opens the path in Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case Is = "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As System.Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As System.Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted slot only shows a warning, then still falls through to the close request.
            Case = "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        ' Reached after each case except the folder branch, including statuses other than A, H and
        ' D, which do nothing else.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Toggles the slot's check mark between C and a blank; any value other than C, including
    ''' empty, becomes C.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Dim wkFolder_Entry As Integer

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        ' The same check value is copied to the dtFolder_Data_Dmy row that the slot points to
        ' (Folder_Entry, 1-based), so both tables agree. The icon is then redrawn so image 9
        ' appears or disappears.
        wkFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(wkFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()

    End Sub
    ''' <summary>
    ''' Only the right button reacts here; it hands over to the main form's
    ''' Friend_Main_Public_Sub_Left_Button_Proc_Sub. A left press is left to the Click handler.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If

    End Sub
    ''' <summary>
    ''' Only a right press opens the context menu; a left press goes through Click and opens the
    ''' target instead.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If

    End Sub
    ''' <summary>
    ''' Shows the right-click menu for the slot, turns the chosen number into a request word in
    ''' dtFile_Call_Reqest, then carries out that request.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim Process_Info As New System.Diagnostics.ProcessStartInfo()

        ' The request starts empty, so a row ID other than F or P, or choice 0 or 1 in the F menu,
        ' leaves nothing for the dispatch below to do.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The menu is chosen from the ID of the dtFolder_Data_Dmy row that the slot points to, not
        ' from the slot's own ID. The rename name is also preset from that row.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            Case Is = "F"
                ' Five entries are shown; returned numbers 2 to 5 map to Delete, Copy, ReName and
                ' Cut.
                dtLeft_Form_Req_Menu_Entry = 5
                ' No title is set here, so the menu shows its default title.
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Call Friend_Left_Menu_Form.ShowDialog()
                Select Case dtLeft_Form_Select
                    Case = 2
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case = 3
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case = 4
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case = 5
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case = 0, 1
                End Select

            Case Is = "P"
                ' The cooperation registry data is read first. Only when drCooperation_Entry is
                ' above zero does the menu show the eighth entry, the paste item; otherwise seven
                ' entries are shown.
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
                Call Friend_Left_Menu_Form.ShowDialog()
                ' The default Skip matches none of the dispatch cases below, so choosing 0 or 1
                ' does nothing.
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case Is = 0, 1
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
        End Select

        Select Case dtFile_Call_Reqest

            Case Is = "New Filer"
                ' The row's folder is saved in the registry as dtOption_Folder_02 before a second
                ' copy of the program is started from dcProgram_Home_Dir with the arguments 2 REG.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                Process_Info.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                Process_Info.Arguments = "2" & " REG"
                Try
                    Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(Process_Info)
                Catch ex As System.Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case Is = "Goto Filer"
                ' Goto Filer opens the slot's own Path in Explorer, not the dtFolder_Data_Dmy
                ' row's path.
                Try
                    Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As System.Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case Is = "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case = "ReName"
                        ' The rename dialog receives the slot's rectangle through
                        ' dtFile_ReName_Index_*. An empty dtFile_ReName_File_Name afterwards means
                        ' no new name was given, so the request becomes SKIP and the method
                        ' returns before the file-access dialog opens.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Call Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case = "Paste"
                        ' Paste targets the folder path of the dtFolder_Data_Dmy row.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                    Case Else

                End Select
                ' The file-access dialog is shown modally with the request still in the
                ' dtFile_Call_* globals. A dtFile_IO_Status of N afterwards shows a message that
                ' includes the request label, for example (ファイルの削除).
                Call Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy and Cut skip the refresh. Delete, ReName and Paste run the main form's
                ' drag-drop routine again with dtFolder_Call_Path, entry 1 and mode P.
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
