''' <summary>
''' Shows one entry of the shared dtIndex table as a small floating window with a text button and an
''' image button, and acts on that entry when the user clicks. The entry number and mode are read
''' from dtIndex_Form_045_Entry and dtIndex_Form_045_Mode, and both must be set before Load or
''' Friend_Index_045_Control runs. Friend_Image_SetUP draws the entry's text, colors and icon from
''' dtIndex, and the mode letters and click handlers call it again whenever the entry changes. A
''' left click runs the entry through the main filer form or an outside process. A right click opens
''' a file or folder menu whose choice is passed to the rename and file access dialogs through
''' shared dt variables.
''' </summary>
Public Class Friend_Index_045_Form
    Private pvIndex_Entry As Integer
    Private pvIndex_Mode As Char
    Private pvIndex_Font As Font
    Private pvImage_Font As Font

    Private Sub Friend_Index_045_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Entry numbers are one-based, so every lookup below reads dtIndex(pvIndex_Entry - 1); for
        ' example, entry 3 reads dtIndex(2). These fields must be copied before Friend_Image_SetUP
        ' runs because it reads pvIndex_Entry.
        pvIndex_Entry = dtIndex_Form_045_Entry
        pvIndex_Mode = dtIndex_Form_045_Mode

        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        ' The window takes its position and size from the stored rectangle of the entry, so moving
        ' or resizing an entry means changing dtIndex, not this form.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        Text = "Friend_of_Filer_Index_045(" & dtProgram_Process_ID & ")"

        ' Setup runs before the mode switch, so the button text and colors are ready even when
        ' mode "C" narrows the window.
        Call Friend_Image_SetUP()

        ' Mode "C" shrinks the window to 24 pixels wide and leaves the stored Width alone, so a
        ' later "O" request can restore the full width from dtIndex; either way the mode is
        ' written back to the entry.
        Select Case pvIndex_Mode
            Case "C"
                Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub

    ''' <summary>
    ''' Lets other forms drive an open index window: the caller sets dtIndex_Form_045_Entry and
    ''' dtIndex_Form_045_Mode, then calls this method. Position and size are refreshed from dtIndex
    ''' on every call before the mode letter is handled.
    ''' </summary>
    Public Sub Friend_Index_045_Control()
        pvIndex_Entry = dtIndex_Form_045_Entry
        pvIndex_Mode = dtIndex_Form_045_Mode
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        ' Mode letters: "O" restores full width, "S" paints the select colors, "R" redraws from
        ' dtIndex, "P" toggles the check as if the image button were clicked, "G" opens the
        ' right-click menu, "E" marks the entry open and runs the left-click action, "T" closes
        ' and disposes the window, and "Q" does nothing more. Any other letter only repositions
        ' the window.
        Select Case pvIndex_Mode
            Case "O"
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "P"
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' The mode is set to "O" before the simulated click, because the click path can
                ' end by asking the main form to close index windows.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                Me.Close()
                Me.Dispose()
            Case "Q"
                Exit Sub
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Rebuilds the look of the entry in three passes: fonts from option 25, button text from the
    ''' entry's line flags, and colors from Status and Color_Mode. It then picks the icon, where the
    ''' check mark beats a deleted status, which beats the entry's own image.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pvFont_01 As Font = Friend_Index_Button.Font
        Dim pvFont_02 As Font = Friend_Index_Image_Button.Font

        ' Option 25 picks the text size 9.0, 9.5 or 10.0 for values 0, 1 or 2. Any other value is
        ' reset to 0 in the shared option, so later readers also see 0.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(pvFont_01.FontFamily, 9.0, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pvFont_01.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pvFont_01.FontFamily, 10.0, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvFont_01.FontFamily, 9.0, FontStyle.Bold)
        End Select

        Friend_Index_Image_Button.Font = New Font(pvFont_02.FontFamily, 7.25)
        ' Each call makes new Font objects, so the font kept from the previous call is disposed
        ' here unless it is still the one on the button. The font the buttons started with is
        ' never stored in these fields, so it is not disposed.
        If pvIndex_Font IsNot Nothing AndAlso pvIndex_Font IsNot Friend_Index_Button.Font Then pvIndex_Font.Dispose()
        pvIndex_Font = Friend_Index_Button.Font
        If pvImage_Font IsNot Nothing AndAlso pvImage_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()
        pvImage_Font = Friend_Index_Image_Button.Font

        ' Text is built only for statuses "A", "D" and "H"; other statuses keep whatever text the
        ' button already has.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        ' Type "S" shows Button_01 and Button_02 and adds Button_04 only when
                        ' Fuka_Line is "Y".
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                                ' No Use
                        End Select
                    Case "M"
                        ' Types "M" and "L" build the same text: Button_01 and Button_02, then
                        ' Button_03 when Comment_Line is "Y", then Button_04 when Fuka_Line is
                        ' "Y". With both flags "Y" the button shows four lines in that order.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                            Case Else
                                ' No Use
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                                ' No Use
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                            Case Else
                                ' No Use
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                                ' No Use
                        End Select

                End Select
            Case Else
                ' No Use
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                ' With Color_Mode "N" the colors come from the options for the entry's ID (folder
                ' "F", shortcut "L", or file for anything else). With "S" they come from the
                ' entry's stored ARGB parts. Any other Color_Mode leaves the current colors.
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
                        Friend_Index_Button.BackColor = System.Drawing.Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = System.Drawing.Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                    Case Else
                        ' No Use
                End Select
            Case "H"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
            Case "D"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
            ' Statuses other than "A", "H" and "D" fall back to the hold colors.
            Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select

        Dim pvImage_Number As Integer

        ' Image_Number is one-based and indexes the icon table chosen by Image_ID; an Image_ID
        ' outside "A", "F", "I" and "P" clears the background image.
        pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                ' A checked entry always shows slot 9 of the main form's image list, whatever its
                ' status, and returns early.
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                Exit Sub
            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                        Exit Sub
                    Case Else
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
                End Select
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Acts on a left click by the entry's Status and ID. Every path except a successful folder
    ''' hand-off ends by asking the main form to close index windows.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    ' A folder entry is handed to the main filer through the shared drop fields,
                    ' the same way a drag-and-drop is, and then added to the access history. Exit
                    ' Sub skips the close request at the end of the method.
                    Case "F"
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Exit Sub
                    Case "L"
                        Try
                            ' Shortcut entries are started directly. History is updated only when
                            ' the start does not throw; a failure shows a short warning that the
                            ' shortcut cannot be reached, placed 100 pixels right of this window.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch exc As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' When the entry carries a program icon, that icon's program
                                    ' is started with the entry path as its argument. The path is
                                    ' wrapped in quotes so a path with spaces stays one argument;
                                    ' for example, C:\My Docs\a.txt is passed as "C:\My
                                    ' Docs\a.txt".
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch exc As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Without a program icon the path is handed to Windows
                                    ' Explorer.
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch exc As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case Else
                        ' No Use
                End Select
            ' A deleted entry is not run; a narrower 300-pixel message reports that the shortcut
            ' was deleted.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case Else
                ' No Use
        End Select
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Toggles the check between "C" and a single space. The new value is copied to the folder data
    ''' row the entry points to, so both tables agree before the image is redrawn.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Dim pvFolder_Entry As Integer = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(pvFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()
    End Sub
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only the right button is handled here; it is forwarded to the main form's routine.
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
    ''' Builds a right-click menu for the folder data row behind this entry, shows it as a modal
    ''' dialog, and turns the choice into a request string. The second half carries out that
    ''' request. Folder rows (ID "P") get the folder menu and file rows (ID "F") get the file menu;
    ''' any other ID leaves the request empty, so nothing runs.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim pvStartInf As New ProcessStartInfo
        ' The request is cleared first so a choice left over from an earlier menu cannot run
        ' again.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "F", "P"
                Select Case dtFile_Call_Index_ID
                    Case "P"
                        ' The registry read sets drCooperation_Entry. When it is above zero the
                        ' menu count is 8, otherwise 7, one fewer than the eight labels filled
                        ' below.
                        Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Cooperation_Input()
                        If drCooperation_Entry > 0 Then
                            dtLeft_Form_Req_Menu_Entry = 8
                        Else
                            dtLeft_Form_Req_Menu_Entry = 7
                        End If
                        dtLeft_Form_Title = "インデックス右クリックメニュー"
                        dtLeft_Form_Menu(0) = "・本サブメニューを閉じる" & ChrW(12288)
                        dtLeft_Form_Menu(1) = "・新たなファィラーで開く" & ChrW(12288)
                        dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く" & ChrW(12288)
                        dtLeft_Form_Menu(3) = "・フォルダの削除" & ChrW(12288)
                        dtLeft_Form_Menu(4) = "・フォルダのコピー" & ChrW(12288)
                        dtLeft_Form_Menu(5) = "・フォルダのリネーム" & ChrW(12288)
                        dtLeft_Form_Menu(6) = "・フォルダの切り取り" & ChrW(12288)
                        dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け" & ChrW(12288)
                        dtLeft_Form_Req_Top = Me.Top
                        dtLeft_Form_Req_Left = Me.Left + 250
                        ' Both menus read the choice back from dtLeft_Form_Select. The value runs
                        ' one above the label index, so choosing the label at index 1 (open in a
                        ' new filer) returns 2, and values 0 and 1 select no action.
                        Call Friend_Left_Menu_Form.ShowDialog()
                        ' "Skip" is the default after the folder menu and matches no request case
                        ' below, so closing the menu does nothing.
                        dtFile_Call_Reqest = "Skip"
                        Select Case dtLeft_Form_Select
                            Case 0
                            Case 1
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
                        dtLeft_Form_Req_Menu_Entry = 5
                        dtLeft_Form_Menu(0) = "・本サブメニューを閉じる" & ChrW(12288)
                        dtLeft_Form_Menu(1) = "・ファイルの削除" & ChrW(12288)
                        dtLeft_Form_Menu(2) = "・ファイルのコピー" & ChrW(12288)
                        dtLeft_Form_Menu(3) = "・ファイルのリネーム" & ChrW(12288)
                        dtLeft_Form_Menu(4) = "・ファイルの切り取り" & ChrW(12288)
                        dtLeft_Form_Req_Top = Me.Top
                        dtLeft_Form_Req_Left = Me.Left + 250
                        Call Friend_Left_Menu_Form.ShowDialog()
                        ' File menu values 2 to 5 map to delete, copy, rename and cut; 0 and 1
                        ' leave the request empty.
                        Select Case dtLeft_Form_Select
                            Case 0
                            Case 1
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
            Case Else
                ' Out Off Checked Index
        End Select

        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' A new filer process reads its start folder from the saved registry option, so
                ' the folder path is stored and saved before the program is started with the
                ' arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()
                pvStartInf.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pvStartInf.Arguments = "2 REG"
                Try
                    Process.Start(pvStartInf)
                Catch exc As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたフォルダにアクセスできません。"

                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    ' Explorer is given the path stored on the index entry, not the folder data
                    ' row's path.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch exc As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたフォルダにアクセスできません。"

                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The rename dialog is placed over this index entry's rectangle. An empty
                        ' name from the dialog means it was cancelled, so the request becomes
                        ' "SKIP" and the method returns before the file access dialog.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Call Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If

                    Case "Paste"
                        ' The folder row's path is the paste destination.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                    Case Else
                        ' No Use
                End Select

                ' The file access dialog carries out the request held in dtFile_Call_Reqest. A
                ' status of "N" afterwards shows a message that the request was carried out, with
                ' the operation text from dtFile_Call_Reqest_Msg.
                Call Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf &
                                  "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy and cut only stage the items, so the main filer is refreshed only after
                ' delete, rename and paste, by sending dtFolder_Call_Path through the drop fields
                ' as a folder hand-off.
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
                ' No Action
        End Select
        Exit Sub
    End Sub
End Class
