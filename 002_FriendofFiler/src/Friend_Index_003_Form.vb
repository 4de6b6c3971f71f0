''' <summary>
''' Shows one entry of the shared dtIndex table as a window with a text button and an image button,
''' placed and sized from that entry's stored geometry. Callers choose the entry and a one-letter
''' command through dtIndex_Form_003_Entry and dtIndex_Form_003_Mode, then either load the form or
''' call Friend_Index_003_Control, which reads both again. Friend_Image_SetUP redraws the label,
''' colors and icon from the entry. A click launches the entry's target, the image button toggles a
''' check mark that is copied into dtFolder_Data_Dmy, and a right-click opens a file-operation menu
''' that works with other forms through shared variables.
''' </summary>
Public Class Friend_Index_003_Form
    ''' <summary>
    ''' 1-based position of the shown entry in dtIndex; every access subtracts 1, so entry 1 reads
    ''' dtIndex(0).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Last command letter read from dtIndex_Form_003_Mode; Load acts only on C and O, while
    ''' Friend_Index_003_Control accepts more letters.
    ''' </summary>
    Private pvIndex_Mode As Char

    Private Sub Friend_Index_003_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caller must set the shared entry and mode before the form loads. They are copied
        ' here, so the handlers keep using this entry until Friend_Index_003_Control reads the
        ' shared values again.
        pvIndex_Entry = dtIndex_Form_003_Entry
        pvIndex_Mode = dtIndex_Form_003_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Friend_of_Filer_Index_003(" & dtProgram_Process_ID & ")"

        ' Label, fonts, colors and icon are built before the mode is applied. For a status other
        ' than A, D or H, only the fonts change.
        Call Friend_Image_SetUP()

        ' Mode C narrows the window to 24 pixels and keeps the stored position and height; O keeps
        ' the full stored width. Both write the letter back to the entry's Mode, and any other
        ' letter changes nothing.
        Select Case pvIndex_Mode
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' Entry point for commands sent to a form that is already loaded. Geometry is reapplied before
    ''' any command, so every letter, not only O, restores the full stored width of a window that C
    ''' collapsed.
    ''' </summary>
    Public Sub Friend_Index_003_Control()
        pvIndex_Entry = dtIndex_Form_003_Entry
        pvIndex_Mode = dtIndex_Form_003_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            ' O also records Mode O in the entry, the counterpart of the C that Load records.
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' S only recolors the text button with the selection colors. A later R, or a toggle of
            ' the image button, puts back the status colors through Friend_Image_SetUP.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                ' R rebuilds the label, colors and icon from the entry's current data.
                Call Friend_Image_SetUP()
            Case "P"
                ' P and E reuse the click handlers through PerformClick, which raises Click only
                ' when the button is visible and enabled; P toggles the check mark.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                ' G opens the same menu that a real right-click on the text button opens.
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            ' E marks the entry as open and then runs the normal click logic. That logic ends with
            ' a close request to the main form unless the entry is a folder.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' T closes and disposes the form, so this instance cannot be shown again. Q and
            ' unknown letters do nothing beyond the geometry reset above.
            Case "T"
                Me.Close()
                Me.Dispose()
            Case "Q"
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' Makes new fonts on each call, then sets the label, colors and icon, but only for status A, D
    ''' or H. Any other status jumps to Skip_Proc once the fonts are replaced.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pvNo As Integer
        Dim pvFont_Older As Font
        Dim pvFont_Older_Image As Font

        Dim pvFont_New As Font
        Dim pvFont_New_Image As Font

        pvFont_Older = Friend_Index_Button.Font
        pvFont_Older_Image = Friend_Index_Image_Button.Font


        ' dtOption_Select_25 sets the bold label size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10
        ' pt. Any other value is reset to 0 in the shared option itself and then uses 9 pt, so a
        ' stored 5 becomes 0 for all later readers.
        Select Case dtOption_Select_25
            Case 0
                pvFont_New = New Font(pvFont_Older.FontFamily, 9, FontStyle.Bold)
                Friend_Index_Button.Font = pvFont_New
            Case 1
                pvFont_New = New Font(pvFont_Older.FontFamily, 9.5, FontStyle.Bold)
                Friend_Index_Button.Font = pvFont_New
            Case 2
                pvFont_New = New Font(pvFont_Older.FontFamily, 10, FontStyle.Bold)
                Friend_Index_Button.Font = pvFont_New
            Case Else
                dtOption_Select_25 = 0
                pvFont_New = New Font(pvFont_Older.FontFamily, 9, FontStyle.Bold)
                Friend_Index_Button.Font = pvFont_New

        End Select

        pvFont_New_Image = New Font(pvFont_Older_Image.FontFamily, 7.25)
        Friend_Index_Image_Button.Font = pvFont_New_Image

        ' A control with no font of its own returns its parent's Font, and disposing that font
        ' would break the parent. The second test keeps a font that is still assigned, so only a
        ' font that this button owned and has now replaced is released.
        If pvFont_Older IsNot Friend_Index_Button.Parent.Font AndAlso pvFont_Older IsNot Friend_Index_Button.Font Then
            pvFont_Older.Dispose()
        End If
        If pvFont_Older_Image IsNot Friend_Index_Image_Button.Parent.Font AndAlso pvFont_Older_Image IsNot Friend_Index_Image_Button.Font Then
            pvFont_Older_Image.Dispose()
        End If


        ' The label is one to four lines joined with vbCrLf. Type F shows Button_01 only. S adds
        ' Button_02, plus Button_04 when Fuka_Line is Y. M and L add Button_02, then Button_03 if
        ' Comment_Line is Y, then Button_04 if Fuka_Line is Y. For example, type M with both flags
        ' Y gives four lines, and with Comment_Line N and Fuka_Line Y gives three lines ending in
        ' Button_04. An unlisted type keeps the previous text.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M", "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
            ' Any status other than A, D or H leaves text, colors and icon exactly as they were.
            Case Else
                GoTo Skip_Proc
        End Select

        ' With Color_Mode N, active entries take option colors by ID: F for folders, L for
        ' shortcuts, anything else for files. With Color_Mode S they use the entry's own stored
        ' components. An A entry with any other Color_Mode keeps its previous colors, and held and
        ' deleted entries use fixed option colors whatever their Color_Mode.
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
                        ' Color.FromArgb takes alpha, red, green and blue in that order, and it
                        ' throws if any stored component is outside 0 to 255.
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

        pvNo = dtIndex(pvIndex_Entry - 1).Image_Number

        ' Icon priority: a checked entry shows ImageList image 9 whatever its status, then a
        ' deleted entry shows image 7, and only after that does Image_ID choose an icon table.
        ' Image_Number is 1-based in that table, so number 3 reads element 2, and an unknown
        ' Image_ID clears the icon.
        If dtIndex(pvIndex_Entry - 1).Check = "C"c Then
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
        Else
            If dtIndex(pvIndex_Entry - 1).Status = "D"c Then
                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
            Else
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                    Case "A"
                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvNo - 1).Image
                    Case "F"
                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvNo - 1).Image
                    Case "I"
                        Friend_Index_Image_Button.BackgroundImage = dtImage(pvNo - 1).Image
                    Case "P"
                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvNo - 1).Image
                    Case Else
                        Friend_Index_Image_Button.BackgroundImage = Nothing
                End Select
            End If
        End If

        Exit Sub
Skip_Proc:
    End Sub
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click


        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub
    ''' <summary>
    ''' Runs the entry's target according to its status and ID. Active and held entries are
    ''' launched, and deleted entries only show a warning. Every path except a folder entry ends
    ''' with a close request to the main form.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    ' A folder opens in the main filer as a fake drop of its path into the main
                    ' form's drag-drop routine (status N, mode P, entry 1), and then the path is
                    ' added to history. The early Exit Sub skips the close request.
                    Case "F"
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        Exit Sub

                    Case "L"
                        Try
                            ' The shell opens the stored path through Process.Start. History is
                            ' updated only after a successful start; any exception shows a short
                            ' warning 100 pixels to the right of this form.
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
                        Finally
                        End Try
                    ' When Image_ID is P, Image_Number (1-based) picks a program from dtParg_Icon,
                    ' and the path is passed to it as a quoted argument. Any other Image_ID opens
                    ' the quoted path in Explorer. The quotes keep a path that contains spaces as
                    ' one argument.
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try

                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, ControlChars.Quote & dtIndex(pvIndex_Entry - 1).Path & ControlChars.Quote)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                Finally
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", ControlChars.Quote & dtIndex(pvIndex_Entry - 1).Path & ControlChars.Quote)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                Finally
                                End Try
                        End Select
                    Case Else
                End Select
            ' A deleted entry is never launched. A warning 300 pixels wide is shown instead, and
            ' the close request still follows.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    ''' <summary>
    ''' Switches the check between C and a space and copies it to the dtFolder_Data_Dmy row given by
    ''' the 1-based Folder_Entry. The redraw then shows or removes the checked icon (image 9).
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim pvFolder_Entry As Integer
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        pvFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(pvFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()
    End Sub


    ''' <summary>
    ''' A right-click on the image button goes to the main form's own handler instead of this form's
    ''' menu.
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
    ''' Fills the shared dtLeft_Form_* variables, shows the menu modally, turns the chosen item into
    ''' a request word in dtFile_Call_Reqest, and carries that request out. The dtFolder_Data_Dmy
    ''' row named by the entry's Folder_Entry supplies the ID that picks the menu and the file name
    ''' that rename uses.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim pvProcess As New ProcessStartInfo


        ' Because the request is cleared first, a row ID other than P or F falls to Case Else in
        ' the final Select and does nothing.
        dtFile_Call_Reqest = ""

        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' The item count passed to the menu form is 8 only when drCooperation_Entry is
                ' positive after the registry read, and 7 otherwise; all eight menu strings are
                ' filled in both cases.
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

                ' "Skip" covers selections 0 and 1 and matches no case in the final Select. The
                ' comparison is case-sensitive, so it is a different word from the "SKIP" that
                ' rename sets.
                dtFile_Call_Reqest = "Skip"
                ' dtLeft_Form_Select is one more than the index of the menu string, and 0 and 1 do
                ' nothing. Choosing index 3, the folder delete line, returns 4, which maps to
                ' Delete.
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
            ' A file row gets a five-item menu with the same offset, so selection 2 (index 1)
            ' means delete. Selections 0, 1 or any other value leave the request empty.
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
                ' Before the new instance starts, the folder path is stored as dtOption_Folder_02
                ' and saved to the registry, because the command-line arguments 2 and REG carry no
                ' path.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                pvProcess.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"  'EXEファイル名
                pvProcess.Arguments = "2" & " " & "REG"                           '引数
                Try
                    'プロセスの開始
                    Process.Start(pvProcess)
                Catch ex As Exception

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                   "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                Finally
                End Try


            ' Explorer opens the index entry's own path here, not the dtFolder_Data_Dmy path that
            ' New Filer uses.
            Case "Goto Filer"
                Try
                    Process.Start("EXPLORER.EXE", ControlChars.Quote & dtIndex(pvIndex_Entry - 1).Path & ControlChars.Quote)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                Finally
                End Try


            Case "Delete", "Copy", "ReName", "Cut", "Paste"

                Select Case dtFile_Call_Reqest
                    ' The rename form is shown modally after it receives the entry's bounds. If
                    ' dtFile_ReName_File_Name is empty afterwards, the code jumps to Skip_Proc
                    ' without touching any files.
                    Case "ReName"

                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                        Friend_Menu_ReName_Form.ShowDialog()

                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            GoTo Skip_Proc
                        End If

                    ' Paste targets the folder of this entry's dtFolder_Data_Dmy row.
                    Case "Paste"
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                    Case Else

                End Select

                ' Friend_File_Access_Form does the file work from the shared request variables. A
                ' dtFile_IO_Status of N afterwards shows a confirmation that includes the
                ' operation's message text.
                Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy and Cut leave the main listing as it is. Delete, ReName and Paste reload it
                ' with the same fake drop used for folders, this time using dtFolder_Call_Path.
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
Skip_Proc:
    End Sub

End Class
