''' <summary>
''' Shows one entry of the shared dtIndex table as a small window with a text button and an image
''' button, sized and placed from that entry's stored geometry. The owner sets
''' dtIndex_Form_016_Entry and dtIndex_Form_016_Mode before showing the form or before each call to
''' Friend_Index_016_Control, because both the Load handler and that method read these globals into
''' private fields. Friend_Image_SetUP builds the button text, colours and icon from the entry and
''' is rerun whenever the entry changes. A left click opens, launches or navigates to the entry's
''' path and then asks the main form to close the index. A right click builds a context menu that
''' drives file operations through other dialogs and shared globals.
''' </summary>
Public Class Friend_Index_016_Form
    ''' <summary>
    ''' One-based position of this form's record in dtIndex; every access subtracts 1, so entry 1
    ''' reads dtIndex(0).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Single-letter command copied from dtIndex_Form_016_Mode; Load acts on "C" and "O" only, and
    ''' Friend_Index_016_Control acts on more letters.
    ''' </summary>
    Dim pvIndex_Mode As Char
    Private Sub Friend_Index_016_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The entry and mode are taken from globals here, not from constructor arguments, so the
        ' caller must set them before the form loads.
        pvIndex_Entry = dtIndex_Form_016_Entry
        pvIndex_Mode = dtIndex_Form_016_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Geometry is copied from the entry before the mode is applied, so mode "C" can still
        ' shrink the width afterwards.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Friend_of_Filer_Index_016" & "(" & dtProgram_Process_ID & ")"
        ' The fonts, text, colours and icon must be in place before the window first appears, so
        ' they are built during Load.
        Call Friend_Image_SetUP()
        Select Case pvIndex_Mode
            Case "C"
                ' Mode "C" keeps the stored top, left and height but narrows the window to 24
                ' pixels, and the mode is written back to the entry so the main form can see that
                ' it is narrowed.
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub
    ''' <summary>
    ''' Re-targets or drives an already loaded form; the caller sets dtIndex_Form_016_Entry and
    ''' dtIndex_Form_016_Mode first, since this method reads them again and can therefore switch the
    ''' form to another entry.
    ''' </summary>
    Public Sub Friend_Index_016_Control()
        pvIndex_Entry = dtIndex_Form_016_Entry
        pvIndex_Mode = dtIndex_Form_016_Mode
        ' Geometry is reset from the entry on every call, which also undoes a "C" narrowing; "O"
        ' restores the same width again and records the mode.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' "S" only recolours the text button with the selection colours; the next
            ' Friend_Image_SetUP call puts back the status-based colours.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "P"
                ' "P" simulates a click on the image button, which toggles the entry's Check mark
                ' as a manual click would.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' The mode is set to "O" before the simulated click, so it is already recorded
                ' when the click runs the launch logic and the close request.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Close is followed by Dispose, so this instance cannot be shown again and the
                ' owner has to create a new one.
                Me.Close()
                Me.Dispose()
            ' "Q" and any unlisted letter change nothing beyond the geometry reset above.
            Case "Q"
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the look of both buttons from the current dtIndex entry: fonts from
    ''' dtOption_Select_25, text from the entry's type and line flags, colours from its status, and
    ''' the icon from its check mark, status or image table.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pIndex_Button_Font As Font
        Dim pIndex_Image_Button_Font As Font
        Dim pImage_Entry As Integer
        ' The old fonts are kept so their families can be reused and so they can be released once
        ' the new fonts are assigned.
        pIndex_Button_Font = Friend_Index_Button.Font
        pIndex_Image_Button_Font = Friend_Index_Image_Button.Font
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(pIndex_Button_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pIndex_Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pIndex_Button_Font.FontFamily, 10, FontStyle.Bold)
            ' An out-of-range option is reset to 0 in the shared global, so later code also sees
            ' the 9-point setting.
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pIndex_Button_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(pIndex_Image_Button_Font.FontFamily, 7.25)
        ' An old font is disposed only when it is neither the form's font nor still assigned to
        ' the button, because a control that inherits its font would otherwise be left holding a
        ' disposed object.
        If pIndex_Button_Font IsNot Me.Font AndAlso pIndex_Button_Font IsNot Friend_Index_Button.Font Then pIndex_Button_Font.Dispose()
        If pIndex_Image_Button_Font IsNot Me.Font AndAlso pIndex_Image_Button_Font IsNot Friend_Index_Image_Button.Font Then pIndex_Image_Button_Font.Dispose()
        ' Text is only rebuilt for statuses "A", "D" and "H"; any other status, or an unknown
        ' Index_Type, leaves the previous text on the button.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A",
                "D",
                "H"
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        ' Each line is joined with vbCrLf; for example, type "S" with Fuka_Line
                        ' "Y" gives three lines: Button_01, Button_02 and then Button_04.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                                'Null
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M"
                        ' Types "M" and "L" build text the same way; Button_03 comes before
                        ' Button_04, so with Comment_Line "Y" and Fuka_Line "N" the button shows
                        ' Button_01, Button_02 and Button_03.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                                'Null
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                                'Null
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                                'Null
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                                'Null
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case Else
                End Select
        End Select
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                ' For status "A", Color_Mode "N" picks theme colours by ID, and "S" uses the
                ' entry's own stored colour components; any other Color_Mode leaves the previous
                ' colours in place.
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
                        ' The components are converted with CInt and passed in alpha, red, green,
                        ' blue order; Color.FromArgb raises ArgumentException if any value is
                        ' outside 0 to 255.
                        Friend_Index_Button.BackColor = Color.FromArgb(CInt(dtIndex(pvIndex_Entry - 1).Colro_B_A_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_B_R_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_B_G_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_B_B_No))
                        Friend_Index_Button.ForeColor = Color.FromArgb(CInt(dtIndex(pvIndex_Entry - 1).Colro_F_A_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_F_R_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_F_G_No), CInt(dtIndex(pvIndex_Entry - 1).Colro_F_B_No))
                End Select
            Case "H"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
            Case "D"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
            ' An unknown status is drawn with the hold colours.
            Case Else
                Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select
        ' Image_Number is one-based, like the entry index, and selects a slot in whichever icon
        ' table Image_ID names.
        pImage_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
        ' The check mark takes precedence over the deleted status, so a checked deleted entry
        ' shows image 9 of the main form's list rather than image 7.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
        ElseIf dtIndex(pvIndex_Entry - 1).Status = "D" Then
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
        Else
            Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                Case "A"
                    Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pImage_Entry - 1).Image
                Case "F"
                    Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pImage_Entry - 1).Image
                Case "I"
                    Friend_Index_Image_Button.BackgroundImage = dtImage(pImage_Entry - 1).Image
                Case "P"
                    Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pImage_Entry - 1).Image
                Case Else
                    ' An unknown Image_ID clears the icon instead of keeping the previous one.
                    Friend_Index_Image_Button.BackgroundImage = Nothing
            End Select
        End If
    End Sub
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' Status "A" and "H" entries act according to their ID, a deleted entry only shows a
        ' warning, and any other status does nothing before the close request.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A",
                 "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' A folder is opened by filling the shared drop globals and calling the
                        ' main form's drop routine, the same path a dropped folder takes.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Leaving here skips the close request at the end, so the index stays open
                        ' after a folder is opened.
                        Exit Sub
                    Case "L"
                        Try
                            ' The path is started through the shell association; history is
                            ' recorded only when the start succeeds, because a failure jumps
                            ' straight to the catch block.
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch bException As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' With Image_ID "P", Image_Number is one-based into dtParg_Icon,
                                ' and that slot's Path is the program started with the entry's
                                ' path as its argument.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The argument is wrapped in double quotes so a path that
                                    ' contains spaces reaches the program as one argument.
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch bException As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Any other image type opens the quoted path in Windows
                                    ' Explorer.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch bException As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached for every status except an opened folder, including after a failed launch, so
        ' the index is closed once the message has been shown.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim pIndex_Folder_Entry As Integer
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            ' The check mark toggles between "C" and a single space; Friend_Image_SetUP tests only
            ' for "C".
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        pIndex_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The mark is copied into the folder data record that the entry points to, a one-based
        ' Folder_Entry, so both tables agree.
        dtFolder_Data_Dmy(pIndex_Folder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()
    End Sub
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' Any right press on the icon is handed to the main form's menu routine, so the index
            ' form does not build a menu of its own here.
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Builds the right-click menu for the folder record behind this entry, shows it modally
    ''' through Friend_Left_Menu_Form, turns the choice into a request word in dtFile_Call_Reqest,
    ''' and then carries the request out.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim pStartInfo As New System.Diagnostics.ProcessStartInfo
        ' The request is cleared first, so a menu closed without a choice leaves nothing to act
        ' on.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The menu depends on the ID in the folder data record, not on the dtIndex entry's own ID.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' With a cooperation entry present in the registry, the menu count is 8 and the
                ' paste item at index 7 is offered; without one, only items 0 to 6 are offered.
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
                ' The default "Skip" matches no case in the dispatch below, so choices 0 and 1
                ' result in no action.
                dtFile_Call_Reqest = "Skip"
                ' The returned selection is one more than the menu index: selection 2 is
                ' dtLeft_Form_Menu(1), selection 8 is dtLeft_Form_Menu(7).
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
            Case "F"
                ' The file menu has five items and the same offset applies, so selection 2 is the
                ' delete item at index 1.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Call Friend_Left_Menu_Form.ShowDialog()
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
                ' The new filer reads its start folder from the registry, so the path is saved
                ' there before the program is started with the "2 REG" arguments.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                pStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pStartInfo.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(pStartInfo)
                Catch bException As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    ' This opens the dtIndex entry's Path in Explorer, not the folder data
                    ' record's path.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & dtIndex(pvIndex_Entry - 1).Path & """")
                Catch bException As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete",
                "Copy",
                "ReName",
                "Cut",
                "Paste"
                If dtFile_Call_Reqest = "ReName" Then
                    ' The rename dialog is placed over this index, using the entry's stored
                    ' geometry.
                    dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                    dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                    dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                    dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                    Call Friend_Menu_ReName_Form.ShowDialog()
                    ' An empty name means the rename dialog was cancelled, so the request becomes
                    ' "SKIP" and the file access dialog is never opened.
                    If dtFile_ReName_File_Name = "" Then
                        dtFile_Call_Reqest = "SKIP"
                        Exit Sub
                    End If
                ElseIf dtFile_Call_Reqest = "Paste" Then
                    ' Paste writes into the folder record's own path.
                    dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End If
                ' Friend_File_Access_Form performs the request held in the shared globals and
                ' reports the result in dtFile_IO_Status, where "N" marks a completed request.
                Call Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I" & " インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy and Cut leave the folder contents unchanged, so only delete, rename and
                ' paste refresh the view through the drop routine using dtFolder_Call_Path.
                Select Case dtFile_Call_Reqest
                    Case "Copy",
                         "Cut",
                         "SKIP"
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
