' Runs one floating index window that stands for a single entry of the shared dtIndex table, read
' through the 1-based number in dtIndex_Form_004_Entry. The caller sets the entry and a one-letter
' mode in the dtIndex_Form_004_* globals, then shows the form or calls Friend_Index_004_Control,
' and both re-read those globals first. Friend_Image_SetUP builds the button caption, colours and
' icon from the entry's fields. Clicks open the entry's folder, shortcut or file. A right click
' opens a modal menu whose answer comes back in dtLeft_Form_Select and is handed, through globals,
' to the file-access dialog and the main filer form.
Imports Microsoft.VisualBasic.CompilerServices
#Disable Warning CA1416 ' プラットフォームの互換性を検証
Public Class Friend_Index_004_Form
    ''' <summary>
    ''' 1-based position in dtIndex, so every table access uses pvIndex_Entry - 1; a value of 0
    ''' would index -1.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_004_Mode on load and on each control call, choosing
    ''' which action runs.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' Takes size and position from the table entry rather than the designer, so each index window
    ''' opens where its entry says.
    ''' </summary>
    Private Sub Friend_Index_004_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_004_Entry
        pvIndex_Mode = dtIndex_Form_004_Mode
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        Text = "Friend_of_Filer_Index_004(" & dtProgram_Process_ID & ")"
        Friend_Image_SetUP()
        ' Mode "C" opens the window collapsed to a 24-pixel strip and "O" opens it at full width;
        ' either way the letter is written back to the entry's Mode so other code can see the
        ' current state.
        Select Case pvIndex_Mode
            Case "C"
                Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub

    ''' <summary>
    ''' Public entry point for other forms: they set dtIndex_Form_004_Entry and
    ''' dtIndex_Form_004_Mode first, because this method re-reads both before doing anything else.
    ''' </summary>
    Public Sub Friend_Index_004_Control()
        pvIndex_Entry = dtIndex_Form_004_Entry
        pvIndex_Mode = dtIndex_Form_004_Mode
        ' Geometry is reapplied on every call, so moving or resizing the entry in the table
        ' followed by any mode call is enough to move the window.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        Select Case pvIndex_Mode
            Case "S"
                ' "S" only sets the selection colours; the next "R" call rebuilds them through
                ' Friend_Image_SetUP.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "P"
                ' "P" simulates a click on the image button, which toggles the entry's check mark
                ' and redraws.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' "E" marks the entry open before simulating a main-button click, so the click
                ' handler runs its open or launch path.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "O"
                ' Restores the full width from the table after a collapse ("C" set Width to 24).
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "T"
                ' "T" closes and disposes the form, so it must not be reused after this call.
                Me.Close()
                Me.Dispose()
            Case "Q"
                GoTo EndPROC
        End Select
EndPROC:
    End Sub
    ''' <summary>
    ''' Rebuilds the caption font, caption text, colours and icon from the current table entry; it
    ''' runs on load, on mode "R" and after each check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim CTRLFont As Font
        CTRLFont = Friend_Index_Button.Font
        Dim IMGFont As Font
        IMGFont = Friend_Index_Image_Button.Font
        ' Font size comes from option 25: 0, 1 and 2 give 9, 9.5 and 10 point bold. Any other
        ' value, for example 5, is reset to 0 in the shared option and gets 9 point.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(CTRLFont.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(CTRLFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(CTRLFont.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(CTRLFont.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(IMGFont.FontFamily, 7.25)
        ' The replaced fonts are disposed only if they are neither the parent's font (the
        ' inherited ambient font) nor still the control's font, so a shared Font object is never
        ' disposed while it is in use.
        If CTRLFont IsNot Friend_Index_Button.Parent?.Font AndAlso CTRLFont IsNot Friend_Index_Button.Font Then CTRLFont.Dispose()
        If IMGFont IsNot Friend_Index_Image_Button.Parent?.Font AndAlso IMGFont IsNot Friend_Index_Image_Button.Font Then IMGFont.Dispose()

        ' Only statuses "A", "D" and "H" get a caption; any other status leaves here, so text,
        ' colours and icon all keep their previous values.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case "N"
                        End Select
                    Case "M", "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                            Case "N"
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                            Case "N"
                        End Select
                End Select
            Case Else
                Exit Sub
        End Select

        ' Image_Number is 1-based like the entry number, so the icon tables below are read at
        ' Image_Number - 1.
        Dim CTRLimageNo As Integer
        CTRLimageNo = dtIndex(pvIndex_Entry - 1).Image_Number
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                ' With Color_Mode "N" the colours come from the options, chosen by ID (folder,
                ' shortcut or file). With "S" they come from the ARGB components stored in the
                ' entry. Any other letter leaves the button colours unchanged.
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
                        ' Color.FromArgb takes alpha, red, green, blue in that order, matching the
                        ' A, R, G, B fields; each must be within 0 to 255 or the call throws.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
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
        ' Icon priority: a check mark "C" wins with image-list item 9, then a deleted status with
        ' item 7, then the icon table chosen by Image_ID; an unknown Image_ID clears the icon.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(9)
            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(7)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(CTRLimageNo - 1).Image
                            Case "A"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(CTRLimageNo - 1).Image
                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = dtImage(CTRLimageNo - 1).Image
                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(CTRLimageNo - 1).Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub
#Enable Warning CA1416 ' プラットフォームの互換性を検証

#Disable Warning CA1416 ' プラットフォームの互換性を検証
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Friend_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Acts on the entry by status and ID, then asks the main form to close the index. The folder
    ''' case leaves early, so it skips that close request.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' Folder entries are opened inside the main filer: the drop globals
                        ' describe a path request with status "N" and mode "P", and the main
                        ' form's drag-drop routine reads them.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        ' History is recorded only after the navigation call returns, and on the
                        ' launch paths below only if Process.Start did not throw.
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        Exit Sub
                    Case "L"
                        Try
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' Failures show a short message placed 100 pixels right of this
                            ' window's top-left corner; the width is set before
                            ' Friend_Short_Msg_Control, which reads these globals.
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' For Image_ID "P" the entry's image number also selects a program
                                ' from dtParg_Icon; that program is run with the entry's path as
                                ' one double-quoted argument, so paths with spaces stay whole.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Other "D" entries are handed to Explorer with the path as
                                    ' its argument.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry only shows a notice and still falls through to the close request.
            Case "D"
                dtShort_Mag_Top = Top
                dtShort_Msg_Left = Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Toggles the check flag between "C" and a single space and copies it to the matching folder
    ''' row at Folder_Entry (1-based), so the filer list and the index agree. Friend_Image_SetUP
    ''' then swaps the icon.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Dim fdEntry As Integer
        fdEntry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(fdEntry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()
    End Sub
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                ' A right click on the icon passes to the main form's menu routine instead of this
                ' form's own menu.
                Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End Select
        Exit Sub
    End Sub
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                Friend_Index_Button_MouseDown_Sub_Proc()
        End Select
        Exit Sub
    End Sub
    ''' <summary>
    ''' Builds a right-click menu for the entry's folder row, shows it modally, turns the choice
    ''' into a request string in dtFile_Call_Reqest, then carries out that request.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim psFriend As New System.Diagnostics.ProcessStartInfo
        ' The request starts empty, so ID "L", or "F" with choice 0 or 1, matches no branch in the
        ' dispatch below and does nothing.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The menu is chosen by the folder row's ID, not by the index entry's ID.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "P"
                ' The cooperation settings are read from the registry; when drCooperation_Entry is
                ' above 0 the menu is shown with eight entries instead of seven.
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
                dtLeft_Form_Req_Top = Top
                dtLeft_Form_Req_Left = Left + 250
                ' ShowDialog blocks until the menu form closes; the menu form is expected to have
                ' left its choice in dtLeft_Form_Select.
                Friend_Left_Menu_Form.ShowDialog()
                ' "Skip" here (mixed case) matches no branch of the dispatch below, so choices 0
                ' and 1 fall through without action.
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
                End Select
            Case "L"
            Case "F"
                ' The file menu sets no title, so dtLeft_Form_Title keeps whatever value was last
                ' assigned to it.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Top
                dtLeft_Form_Req_Left = Left + 250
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
                ' The folder path is saved to the registry before the new process starts; the "2
                ' REG" arguments are passed to that new instance of the program from the home
                ' directory.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                psFriend.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                psFriend.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(psFriend)
                Catch ex As Exception
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            ' Opens the index entry's path (not the folder row's) in Explorer.
            Case "Goto Filer"
                Try
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    ' The rename dialog is placed over this index using the entry's geometry; an
                    ' empty dtFile_ReName_File_Name after it closes means nothing was entered, and
                    ' the method leaves before the file-access dialog.
                    Case "ReName"
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case "Paste"
                        ' Paste targets the folder row's path, stored for the file-access dialog
                        ' to read.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                    Case Else
                End Select
                ' Runs the requested operation modally; it reports through dtFile_IO_Status, where
                ' "N" triggers the completion message.
                Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Top
                    dtShort_Msg_Left = Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy and Cut only stage data, so the filer view is refreshed for Delete, ReName
                ' and Paste only, through the same drop request used for opening folders, with
                ' dtFolder_Call_Path as the path.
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

#Enable Warning CA1416 ' プラットフォームの互換性を検証
End Class
#Enable Warning CA1416 ' プラットフォームの互換性を検証
