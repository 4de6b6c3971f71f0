''' <summary>
''' Shows one entry of the shared dtIndex table as a small window with a text button and an image
''' button, sized and placed from that entry's stored geometry. The caller picks the entry and an
''' action code through dtIndex_Form_050_Entry and dtIndex_Form_050_Mode before loading the form or
''' calling Friend_Index_050_Control. Both copy these into private fields, and every later handler
''' uses that copy. Friend_Image_SetUP turns the entry's status, type, colour and image fields into
''' button text, colours and icon, and is re-run after any change. Clicks open the entry's folder,
''' shortcut or file, toggle its check mark, or raise a right-click menu whose choice is passed to
''' other forms through shared globals.
''' </summary>
Public Class Friend_Index_050_Form
    ''' <summary>
    ''' One-based position of the shown entry in dtIndex; every access subtracts 1, so entry 3 reads
    ''' dtIndex(2).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' Fonts this form created and gave to the two buttons, kept so Friend_Font_Swap can dispose
    ''' the previous one when it installs a replacement.
    ''' </summary>
    Dim pvIndex_Font As Font
    Dim pvImage_Font As Font
    Private Sub Friend_Index_050_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load reads the request globals itself, so they must be set before the form is first
        ' shown.
        pvIndex_Entry = dtIndex_Form_050_Entry
        pvIndex_Mode = dtIndex_Form_050_Mode
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        ' Geometry comes from the entry, so the window takes the position and size stored for that
        ' index slot.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        Text = "Friend_of_Filer_Index_050(" & dtProgram_Process_ID & ")"
        ' Runs before the mode switch, so text, colours and icon are set even when the window is
        ' narrowed.
        Call Friend_Image_SetUP()
        Select Case pvIndex_Mode
            ' Mode "C" keeps the stored height and position but shrinks the width to 24 pixels and
            ' records the mode on the entry; a mode other than "C" or "O" leaves the entry's Mode
            ' untouched.
            Case "C"
                Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub
    ''' <summary>
    ''' Re-applies the entry's geometry and then performs the action named by dtIndex_Form_050_Mode,
    ''' so an already open window can be driven from outside; the entry number is re-read, so the
    ''' same instance can be pointed at a different entry.
    ''' </summary>
    Public Sub Friend_Index_050_Control()
        pvIndex_Entry = dtIndex_Form_050_Entry
        pvIndex_Mode = dtIndex_Form_050_Mode
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        Select Case pvIndex_Mode
            Case "O"
                ' Restores the full stored width after a "C" load had narrowed the window to 24.
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' Marks the entry as selected by changing the text button's colours only; text and
                ' icon stay as they were.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "P"
                ' "P" and "G" replay a check toggle and the right-click menu as if the user had
                ' used them.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' Mode is set to "O" before the click, then the normal click handling opens the
                ' entry.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()
            Case "T"
                ' "T" closes and disposes the window; "Q" makes no change.
                Me.Close()
                MyBase.Dispose()
            Case "Q"
        End Select
    End Sub
    ''' <summary>
    ''' Builds the buttons' look from the current dtIndex entry; entries whose Status is not "A",
    ''' "D" or "H" keep their text, colours and icon as they were.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        ' Font families are read from the current fonts, so a swap keeps the family and changes
        ' only size and style.
        Dim dmyFont As Font = Friend_Index_Button.Font
        Dim dmyFontImg As Font = Friend_Index_Image_Button.Font
        ' Option 25 picks the text size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt, all bold.
        Select Case dtOption_Select_25
            Case 0
                pvIndex_Font = Friend_Font_Swap(Friend_Index_Button, New Font(dmyFont.FontFamily, 9, FontStyle.Bold), pvIndex_Font)
            Case 1
                pvIndex_Font = Friend_Font_Swap(Friend_Index_Button, New Font(dmyFont.FontFamily, 9.5, FontStyle.Bold), pvIndex_Font)
            Case 2
                pvIndex_Font = Friend_Font_Swap(Friend_Index_Button, New Font(dmyFont.FontFamily, 10, FontStyle.Bold), pvIndex_Font)
            Case Else
                ' An out-of-range option value is written back as 0 into the shared option, so the
                ' reset outlives this form.
                dtOption_Select_25 = 0
                pvIndex_Font = Friend_Font_Swap(Friend_Index_Button, New Font(dmyFont.FontFamily, 9, FontStyle.Bold), pvIndex_Font)
        End Select
        pvImage_Font = Friend_Font_Swap(Friend_Index_Image_Button, New Font(dmyFontImg.FontFamily, 7.25), pvImage_Font)
        ' Button text is built line by line with vbCrLf; type "M" with Comment_Line and Fuka_Line
        ' both "Y" shows Button_01, Button_02, Button_03 and Button_04 on four lines, while type
        ' "F" shows only Button_01.
        Select Case dtIndex(pvIndex_Entry - 1).Status ' Status
            Case "A", "D", "H"
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                               dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M", "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                               dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                   dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf &
                                dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
                Select Case dtIndex(pvIndex_Entry - 1).Status ' Status
                    Case "A"
                        ' Color_Mode "N" uses the global option colours for folders (ID "F"),
                        ' shortcuts (ID "L") and everything else; "S" uses colour components
                        ' stored on the entry; any other value leaves the previous colours.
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
                                ' Color.FromArgb takes alpha, red, green and blue in that order,
                                ' each 0 to 255, and throws ArgumentException for values outside
                                ' that range.
                                Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                                          dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                                          dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                                          dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                                Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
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
                Dim tmpImage As Integer = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Icon precedence: a checked entry shows image list item 9, otherwise a deleted
                ' entry shows item 7, otherwise Image_ID picks the icon table, indexed by the
                ' one-based Image_Number, so Image_Number 1 reads element 0.
                Select Case dtIndex(pvIndex_Entry - 1).Check ' CheckStatus
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status ' Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(7)
                            Case Else
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(tmpImage - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(tmpImage - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(tmpImage - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(tmpImage - 1).Image
                                    Case Else
                                        ' An unknown Image_ID clears the picture instead of
                                        ' keeping an old one.
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Installs newFont on ctl and returns the font the caller now owns. If the control kept the
    ''' new instance, the previously owned font is disposed and newFont is returned. If the control
    ''' holds some other object, newFont is disposed and oldOwned is kept. On the first call
    ''' oldOwned is Nothing, so nothing is disposed and the new font becomes the owned one.
    ''' </summary>
    Private Function Friend_Font_Swap(ctl As Control, newFont As Font, oldOwned As Font) As Font
        ctl.Font = newFont
        If ctl.Font IsNot newFont Then
            newFont.Dispose()
            Return oldOwned
        End If
        If oldOwned IsNot Nothing Then oldOwned.Dispose()
        Return newFont
    End Function

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Opens the entry according to its ID: folders go to the main filer, shortcuts are started
    ''' directly, and files are opened by a registered program or by Explorer. A failed start shows
    ''' a warning message instead of raising.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' The drop globals are set to status "N", mode "P" and the folder path
                        ' just before the main form's drag-drop routine is called.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Leaving here skips the close request at the end, so the index window
                        ' stays open after a folder is handed to the main filer.
                        Exit Sub
                    Case "L"
                        Try
                            ' Process.Start on a path opens it with the shell's associated
                            ' handler; the history is only updated when the start succeeds.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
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
                                ' For Image_ID "P" the entry's image number also selects the
                                ' program in dtParg_Icon, and the file path is wrapped in double
                                ' quotes so spaces do not split it into several arguments.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path,
                                              """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                               "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE",
                                              dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                               "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                End Select
            ' A deleted entry is not opened; only a warning is shown before the close request.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                   "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached after every branch except the folder case, including failed starts.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles the check mark between "C" and a single space, copies it to the matching
    ''' dtFolder_Data_Dmy row through the entry's one-based Folder_Entry, and redraws so the icon
    ''' switches to or from image list item 9.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Dim FolderEntry As Integer = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(FolderEntry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' A right-button press on the icon is forwarded to the main form's routine; left clicks reach
    ''' the Click handler instead.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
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
    ''' Shows the right-click menu for the entry's folder-data row, turns the choice into a request
    ''' word in dtFile_Call_Reqest and then carries it out; the request starts empty, so a closed
    ''' menu leads to no action.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim myPsi = New ProcessStartInfo
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The ID decides the menu: "P" gets the folder menu, "F" the file menu, and any other ID
        ' shows no menu.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' With a cooperation entry in the registry the menu shows 8 entries including
                ' paste; otherwise only the first 7 are shown.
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
                ' Default, so closing the menu or choosing its first item leads to no action.
                dtFile_Call_Reqest = "Skip"
                ' dtLeft_Form_Select counts from 1 over dtLeft_Form_Menu, so choosing
                ' dtLeft_Form_Menu(3) returns 4 and becomes "Delete".
                Select Case dtLeft_Form_Select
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
                End Select
        End Select
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved to the registry first, then a new instance of the
                ' program is started from its home directory with arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                myPsi.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                myPsi.Arguments = "2" & " REG"
                Try
                    Process.Start(myPsi)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                               "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    Process.Start("EXPLORER.EXE",
                              dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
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
                        ' The rename dialog is positioned from the entry's stored geometry, over
                        ' its index slot.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Call Friend_Menu_ReName_Form.ShowDialog()
                        ' An empty name ends the request here: the file access dialog is not shown
                        ' and the method returns.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case "Paste"
                        ' The paste target is the folder of the right-clicked row.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                ' The file access dialog is shown modally with the request in the shared globals;
                ' afterwards a dtFile_IO_Status of "N" triggers the completion message.
                Call Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf &
                            "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy, Cut and SKIP end here; every other request asks the main form to reload
                ' dtFolder_Call_Path through its drag-drop routine.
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

    End Sub
End Class
