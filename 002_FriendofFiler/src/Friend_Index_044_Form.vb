''' <summary>
''' A window that shows one entry of the shared dtIndex table as a text button plus a small image
''' button, placed and sized from that entry's stored Top, Left, Width and Height. The entry number
''' and a one-letter mode come from the globals dtIndex_Form_044_Entry and dtIndex_Form_044_Mode,
''' which the caller must set before Load runs or before it calls Friend_Index_044_Control.
''' Friend_Image_SetUP redraws the fonts, text, colours and icon from the entry. A left click on the
''' text button opens, launches or browses the entry's path, then asks the main filer form to close
''' the index. A right click opens a file-operation menu whose choice is carried out through other
''' forms and shared globals.
''' </summary>
Public Class Friend_Index_044_Form

    ''' <summary>
    ''' One-based position of the shown entry in dtIndex, so every access subtracts 1; for example
    ''' entry 1 reads dtIndex(0).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' The last mode letter received; Load understands C and O, and Friend_Index_044_Control
    ''' understands the rest.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' False until Friend_Image_SetUP has run once, so the first call leaves the fonts the button
    ''' started with undisposed.
    ''' </summary>
    Dim pvFont_Created As Boolean

    Private Sub Friend_Index_044_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Both values are copied from globals at this point, because later code reads only the
        ' private copies.
        pvIndex_Entry = dtIndex_Form_044_Entry
        pvIndex_Mode = dtIndex_Form_044_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        ' Geometry is taken from the stored entry before the mode is applied, so mode C can then
        ' override the width.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The process ID in the caption tells apart the index windows of separate running
        ' instances.
        Me.Text = "Friend_of_Filer_Index_044(" & dtProgram_Process_ID & ")"

        ' Text, colours and icon must be built before the mode switch, because Friend_Image_SetUP
        ' reads dtIndex only and does not depend on the mode.
        Friend_Image_SetUP()

        ' Mode C collapses the window to a 24-pixel strip and records the collapse in the entry,
        ' while O records the open state; any other letter leaves the stored mode unchanged.
        Select Case pvIndex_Mode
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub

    ''' <summary>
    ''' Entry point for other forms: they set dtIndex_Form_044_Entry and dtIndex_Form_044_Mode first
    ''' and then call this method. It re-reads both values and re-applies the stored geometry before
    ''' it acts on the mode letter.
    ''' </summary>
    Public Sub Friend_Index_044_Control()

        pvIndex_Entry = dtIndex_Form_044_Entry
        pvIndex_Mode = dtIndex_Form_044_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' O restores the stored width and marks the entry open. S paints the selection colours, R
        ' redraws from the entry, P simulates an image-button click and so toggles the check mark,
        ' and G opens the right-click menu. E marks the entry open and then simulates a
        ' main-button click, T closes and disposes the window, and Q does nothing.
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "P"
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' Close runs before Dispose so the normal closing events still fire.
            Case "T"
                Me.Close()
                MyBase.Dispose()
            Case "Q"
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the button fonts, the caption text, the colours and the icon from dtIndex. It is
    ''' called on Load, on mode R and after each check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim wIcon As Integer
        Dim pvButton_Font As Font
        Dim pvImage_Button_Font As Font

        ' The current fonts are kept so they can be disposed once the new ones are in place.
        pvButton_Font = Friend_Index_Button.Font
        pvImage_Button_Font = Friend_Index_Image_Button.Font

        ' Option 25 selects a bold size of 9, 9.5 or 10 points for values 0, 1 and 2. Any other
        ' value is written back as 0 and gives 9 points, which repairs a bad stored setting.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 10, System.Drawing.FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
        End Select
        ' The image-button font gets a fixed 7.25 point size, whatever the option value.
        Friend_Index_Image_Button.Font = New Font(pvImage_Button_Font.FontFamily, 7.25)
        ' From the second call on, the previous fonts were created here, so each one is disposed
        ' only if it has really been replaced, which avoids disposing a font still in use.
        If pvFont_Created Then
            If pvButton_Font IsNot Friend_Index_Button.Font Then pvButton_Font.Dispose()
            If pvImage_Button_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Button_Font.Dispose()
        End If
        pvFont_Created = True

        ' Only statuses A, D and H are drawn. For any other status the method returns here, so the
        ' colours and icon keep their previous values.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                ' Lines are joined with vbNewLine. F shows Button_01 only, and S shows Button_01
                ' and Button_02, plus Button_04 when Fuka_Line is Y. M and L behave the same way:
                ' they add Button_03 when Comment_Line is Y and Button_04 when Fuka_Line is Y, so
                ' an M entry with both flags set has four lines.
                If dtIndex(pvIndex_Entry - 1).Index_Type = "F" Then
                    Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                ElseIf dtIndex(pvIndex_Entry - 1).Index_Type = "S" Then
                    Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                    Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Case "N"
                        Case "Y"
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                    End Select
                ElseIf dtIndex(pvIndex_Entry - 1).Index_Type = "M" Then
                    Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                    Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                        Case "N"
                        Case "Y"
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                    End Select
                    Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Case "N"
                        Case "Y"
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                    End Select
                ElseIf dtIndex(pvIndex_Entry - 1).Index_Type = "L" Then
                    Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                    Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                        Case "N"
                        Case "Y"
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                    End Select
                    Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Case "N"
                        Case "Y"
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                    End Select
                End If
            Case Else
                Exit Sub
        End Select

        ' Status A uses either the option colours or the entry's own ARGB values, depending on
        ' Color_Mode. Hold and deleted entries use their own option colour pairs.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                ' For a Color_Mode other than N or S, the button keeps whatever colours it already
                ' had.
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "N"
                        ' Under the option colours, ID F takes the folder colours, L takes the
                        ' shortcut-button colours, and every other ID takes the file colours.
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
                        ' Each argument is one stored channel, in the order alpha, red, green,
                        ' blue. Color.FromArgb throws if any value lies outside 0 to 255.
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

        ' Image_Number is one-based, like the entry number, and indexes whichever icon table
        ' Image_ID selects.
        wIcon = dtIndex(pvIndex_Entry - 1).Image_Number

        ' Priority runs check mark first, then deleted status, then the entry's own icon. Both
        ' fixed images come from the main filer form's image list, at positions 9 and 7.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then

            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)

        ElseIf dtIndex(pvIndex_Entry - 1).Status = "D" Then

            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)

        Else

            Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                Case "A"
                    Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wIcon - 1).Image
                Case "F"
                    Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wIcon - 1).Image
                Case "I"
                    Friend_Index_Image_Button.BackgroundImage = dtImage(wIcon - 1).Image
                Case "P"
                    Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wIcon - 1).Image
                Case Else
                    Friend_Index_Image_Button.BackgroundImage = Nothing
            End Select

        End If

    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        Friend_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Acts on a left click according to the entry's status and ID. Status A and H run the target,
    ''' while status D only shows a warning.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"

                Select Case dtIndex(pvIndex_Entry - 1).ID
                    ' ID F: the folder path is handed to the main filer form through the dtDrop
                    ' globals, as if it had been dropped there, and then added to history.
                    Case "F"

                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Friend_Module_History_Data_Update()

                        ' Leaving here skips the close request at the end, so the index stays open
                        ' after a folder is opened in the filer.
                        Exit Sub

                    ' ID L: the stored path is launched directly. History is updated only if the
                    ' launch succeeds, and a failure shows a short warning next to this window.
                    Case "L"

                        Try
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "D"

                        ' ID D: when Image_ID is P, the program path from the dtParg_Icon entry
                        ' chosen by Image_Number opens the file, with the file path quoted so
                        ' spaces survive. In every other case Explorer opens the path.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"

                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else

                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                        End Select

                End Select

            ' A deleted entry is never launched; only a short warning is shown.
            Case "D"

                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' Every path except a folder opened in the filer ends here with a request to the main form
        ' to close the index.
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Dim wFolder_Entry As Integer
        ' The check mark toggles between C and a blank, and any other value becomes C.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then dtIndex(pvIndex_Entry - 1).Check = " " Else dtIndex(pvIndex_Entry - 1).Check = "C"
        wFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The new check value is copied to the matching dtFolder_Data_Dmy row through the
        ' one-based Folder_Entry, so the folder data and the index stay in step.
        dtFolder_Data_Dmy(wFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' A right click on the icon is passed to the main filer form rather than handled here.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If

    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Friend_Index_Button_MouseDown_Sub_Proc()
        End If

    End Sub

    ''' <summary>
    ''' Builds the right-click menu for the entry's folder-data row, shows it modally and turns the
    ''' chosen item into a request string, then carries out that request. The reply comes back in
    ''' the globals dtLeft_Form_Select and dtFile_Call_Reqest.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim pvFilerInfo As ProcessStartInfo = New ProcessStartInfo()

        ' The request starts empty. When the row's ID is neither P nor F, no menu is shown and the
        ' final Select does nothing.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "P"

                ' Reads the cooperation settings. When drCooperation_Entry is above 0, the menu
                ' also offers the eighth item, paste.
                Friend_Module_Registry_Sub_Cooperation_Input()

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

                ' ShowDialog blocks until the menu closes, so dtLeft_Form_Select holds the user's
                ' choice on the next line.
                Friend_Left_Menu_Form.ShowDialog()

                dtFile_Call_Reqest = "Skip"
                ' Selection values sit one above the menu array index, so 2 means
                ' dtLeft_Form_Menu(1), and 0 or 1 leave the request as Skip.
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

            ' For ID F, the five-item menu uses the same numbering, so 2 to 5 map to delete, copy,
            ' rename and cut. Any other value leaves the request empty.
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

                ' The folder path is saved to the registry first, so the new instance can read it
                ' when started with the arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Friend_Module_Registry_Sub_Folder_Save()

                pvFilerInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pvFilerInfo.Arguments = "2 REG"

                Try
                    Process.Start(pvFilerInfo)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"

                Try
                    ' This uses the index entry's path, not the folder-data path that New Filer
                    ' uses.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"

                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The rename dialog receives the index window's geometry through globals.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                        Friend_Menu_ReName_Form.ShowDialog()

                        ' An empty name means the rename was abandoned, so the method returns
                        ' before the file-access form runs.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case "Paste"
                        ' A paste targets the folder-data row's own path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select

                ' The file-access form carries out the request from the dtFile_Call globals and
                ' reports its result in dtFile_IO_Status. N leads to a completion message.
                Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbNewLine & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' After delete, rename or paste, the main filer is refreshed through the same drop
                ' hand-off used for folders, with dtFolder_Call_Path as the target. Copy and cut
                ' trigger no refresh here.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else

                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1

                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                End Select
        End Select

    End Sub

End Class
