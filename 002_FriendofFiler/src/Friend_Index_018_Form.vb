''' <summary>
''' Shows one record of the shared dtIndex table as a small window with a text button and an image
''' button, taking its position, size, label lines, colours and icon from that record. The record
''' number and a one-letter command arrive through the globals dtIndex_Form_018_Entry and
''' dtIndex_Form_018_Mode, which both Load and Friend_Index_018_Control copy into fields before
''' doing anything else, so callers must set them first. Friend_Image_SetUP paints both buttons from
''' the record and is rerun after each change to it. A left click on the text button opens the
''' target and usually ends by asking the main filer to close the index. The image button toggles a
''' check mark that is mirrored into dtFolder_Data_Dmy, and a right click on the text button offers
''' file operations carried out by other dialogs.
''' </summary>
Public Class Friend_Index_018_Form
    ''' <summary>
    ''' One-based position of this window's record in dtIndex; every lookup subtracts 1, so entry 5
    ''' reads dtIndex(4).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Last command letter received; Load acts on C and O, Friend_Index_018_Control on O, S, R, P,
    ''' G, E, T and Q.
    ''' </summary>
    Private pvIndex_Mode As Char
    Private Sub Friend_Index_018_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The handover globals are read here, so they must already be set when the form is first
        ' shown.
        pvIndex_Entry = dtIndex_Form_018_Entry
        pvIndex_Mode = dtIndex_Form_018_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Geometry is taken only from the record; the window keeps no size of its own.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The caption carries dtProgram_Process_ID, e.g. Friend_of_Filer_Index_018(1234).
        Me.Text = "Friend_of_Filer_Index_018(" & CStr(dtProgram_Process_ID) & ")"
        ' Buttons are painted before the mode switch, so a collapse below changes only the width.
        Call Friend_Image_SetUP()
        Select Case pvIndex_Mode
            Case "C"
                ' C narrows the window to a 24-pixel strip while the record keeps its full width,
                ' so a later command can widen it again.
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
        Exit Sub
    End Sub
    ''' <summary>
    ''' Public command entry: callers set dtIndex_Form_018_Entry and dtIndex_Form_018_Mode and then
    ''' call this on the form that is already loaded.
    ''' </summary>
    Public Sub Friend_Index_018_Control()
        pvIndex_Entry = dtIndex_Form_018_Entry
        pvIndex_Mode = dtIndex_Form_018_Mode
        ' Every command first reapplies position and full size from the record, so even S or R
        ' undoes a 24-pixel collapse made at load.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Select Case pvIndex_Mode
            Case "O"
                ' The width was already restored above; O additionally marks the record as open.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' S paints the selection colours over the text button; they stay until an R repaints
            ' from the record.
            Case "S"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' R rereads the record and rebuilds the text, colours and icon.
            Case "R"
                Call Friend_Image_SetUP()
            ' P acts as a click on the image button, toggling the check mark.
            Case "P"
                Me.Friend_Index_Image_Button.PerformClick()
            ' G opens the operation menu as if the text button had been right-clicked.
            Case "G"
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            ' E marks the record open, then runs the left-click action, which opens the target and
            ' normally ends with a close request to the main filer.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            Case "T" ' Index Form Close
                Me.Close()
                Me.Dispose()
            ' Q is accepted and does nothing.
            Case "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Fonts, text, colours and icon are derived from the current record and options in that order;
    ''' a status other than A, D or H stops after the fonts and leaves text, colours and icon as
    ''' they were.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pvI As Integer
        Dim pvFont_B As Font
        Dim pvFont_I As Font
        ' The old fonts are kept so they can be released once the new ones are assigned.
        pvFont_B = Me.Friend_Index_Button.Font
        pvFont_I = Me.Friend_Index_Image_Button.Font
        ' Option 25 picks the label size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt, all bold.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(pvFont_B.FontFamily, 9, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New Font(pvFont_B.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New Font(pvFont_B.FontFamily, 10, FontStyle.Bold)
            ' An out-of-range option is written back as 0 and treated as 9 pt.
            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(pvFont_B.FontFamily, 9, FontStyle.Bold)
        End Select
        Me.Friend_Index_Image_Button.Font = New Font(pvFont_I.FontFamily, 7.25)
        ' A replaced font is disposed only if it is neither the form's own font, which controls
        ' can share by inheritance, nor the font now in use.
        If pvFont_B IsNot Me.Font AndAlso pvFont_B IsNot Me.Friend_Index_Button.Font Then pvFont_B.Dispose()
        If pvFont_I IsNot Me.Font AndAlso pvFont_I IsNot Me.Friend_Index_Image_Button.Font Then pvFont_I.Dispose()
        ' Label lines are joined with CRLF, so the button shows them stacked; an unknown
        ' Index_Type keeps the previous text.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    ' F shows a single line.
                    Case "F"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    ' S has two fixed lines plus the Button_04 line when Fuka_Line is Y;
                    ' Comment_Line is not consulted for this type.
                    Case "S"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_02
                        ' Fuka Line  （　通常はTrueつまり付加情報の表示　）　Fuka_Line = "Y"
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_02
                        ' Comment Line（　通常はFalseつまりコメントは表示されない　）　Comment_Line = "Y"
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        ' Fuka Line  （　通常はTrueつまり付加情報の表示　）　Fuka_Line = "Y"
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "L"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbCrLf + dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
            ' Any other status returns here, so the buttons keep whatever text, colours and icon
            ' they already had.
            Case Else
                Exit Sub
        End Select
        ' Hold and delete statuses use fixed option colours; active records depend on Color_Mode.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                ' N picks colours by ID: F uses folder colours, L shortcut colours and anything
                ' else file colours; S uses the record's own ARGB values; any other Color_Mode
                ' keeps the current colours.
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "N"
                        Select Case dtIndex(pvIndex_Entry - 1).ID
                            Case "F"
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                            Case "L"
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select
                    Case "S"
                        ' Each component goes to Color.FromArgb, which throws if a value lies
                        ' outside 0 to 255.
                        Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                End Select
            Case "H"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
            Case "D"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
            Case Else
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select
        ' Image_Number is one-based into whichever icon table Image_ID selects, e.g. Image_ID P
        ' with number 3 shows dtParg_Icon(2).
        pvI = dtIndex(pvIndex_Entry - 1).Image_Number
        ' A check mark takes precedence over the delete icon, which in turn takes precedence over
        ' the record's own icon.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"    ' Check
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"    ' Delete
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "A"
                                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvI - 1).Image
                            Case "F"
                                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvI - 1).Image
                            Case "I"
                                Me.Friend_Index_Image_Button.BackgroundImage = dtImage(pvI - 1).Image
                            Case "P"
                                Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvI - 1).Image
                            ' An unknown Image_ID clears the icon.
                            Case Else
                                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                                Exit Sub
                        End Select
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Left clicks only; the right button is handled in the MouseDown handler.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens what the record points to, chosen by status and ID; a failed launch is reported in a
    ''' short message near this window and still reaches the close request at the end.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"

                Select Case dtIndex(pvIndex_Entry - 1).ID
                    ' A folder is opened in the main filer by posing as a drop: the dtDrop_
                    ' globals describe a path drop and the main form's drag-drop routine reads
                    ' them.
                    Case "F"    ' Folder
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        ' History is updated only after the main filer has been pointed at the
                        ' folder.
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Returning here means no close request is sent after a folder opens.
                        Exit Sub
                    ' L hands the stored path to the shell; history is recorded only when the
                    ' start does not throw.
                    Case "L"    ' Short cat
                        Try
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" + vbCrLf + "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' D entries open the path either with a registered program or with Explorer.
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            ' P uses the program in dtParg_Icon chosen by the record's
                            ' Image_Number, passing the path in double quotes so a path with
                            ' spaces stays one argument.
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" + vbCrLf + "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            ' Any other image type opens the quoted path in Explorer.
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" + vbCrLf + "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted record is not opened; a notice is shown instead.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" + vbCrLf + "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached for statuses A and H other than folders, for D, and for any other status.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    ''' <summary>
    ''' Toggles between C and a single space, so after a click the value is always one of the two.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim pvEntry As Integer
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        ' Folder_Entry is the one-based row in dtFolder_Data_Dmy behind this index, which receives
        ' the same check value.
        pvEntry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(pvEntry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        ' Repaints so the check icon replaces or restores the normal icon.
        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' A right click on the icon goes to the main form's routine; other buttons fall through to
    ''' Click.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub

    ''' <summary>
    ''' Only the right button opens the operation menu; a left click is handled by the Click event.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Builds a menu from the backing dtFolder_Data_Dmy row, shows it modally in
    ''' Friend_Left_Menu_Form, turns the choice into a request word in dtFile_Call_Reqest and then
    ''' carries the request out.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim pvStartinfo As New ProcessStartInfo

        ' Starting empty means an unmatched choice or an unknown ID falls through the dispatch
        ' below without action.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        ' The ID comes from the backing row, not the index record; P rows get the folder menu, F
        ' rows the file menu, and other IDs no menu.
        Select Case dtFile_Call_Index_ID
            Case "P"
                ' フォルダ
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' When the cooperation registry data has entries the count is 8 and the paste line
                ' at index 7 is included; otherwise the count of 7 stops before it.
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
                ' The menu opens at the index window's top, 250 pixels right of its left edge.
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                ' For folders the default is Skip, which matches no dispatch case.
                dtFile_Call_Reqest = "Skip"
                ' Selections sit one above the menu array index: 2 is the text in
                ' dtLeft_Form_Menu(1), and 0 or 1 close the menu without a request.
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
            ' Files get four operations; no title is set here, so dtLeft_Form_Title keeps whatever
            ' value it last held.
            Case "F"
                ' ファイル
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                ' Same offset as the folder menu: selection 2 is the delete line at
                ' dtLeft_Form_Menu(1).
                Select Case dtLeft_Form_Select
                    Case 0, 1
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

        ' EXITは不要なのだ 
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved as option folder 2 in the registry before a second copy
                ' of the program is started from dcProgram_Home_Dir with the arguments 2 REG.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                pvStartinfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pvStartinfo.Arguments = "2 REG"
                Try
                    Process.Start(pvStartinfo)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    ' Explorer gets the index record's Path, quoted, rather than the backing row's
                    ' path.
                    Process.Start("EXPLORER.EXE", """" & dtIndex(pvIndex_Entry - 1).Path & """")
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            ' These operations are performed by Friend_File_Access_Form, which reads the
            ' dtFile_Call_ globals set above.
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' The rename dialog is given the index geometry; an empty
                        ' dtFile_ReName_File_Name afterwards drops the request and returns before
                        ' the file access dialog opens.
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
                        ' Paste targets the folder behind this index.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                Friend_File_Access_Form.ShowDialog()
                ' A status of N from the access dialog produces the completion notice with the
                ' operation's label.
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" + dtFile_Call_Reqest_Msg + vbCrLf + "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy and Cut leave the main filer alone; delete, rename and paste re-drive its
                ' drop routine with dtFolder_Call_Path so it shows that path again.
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
