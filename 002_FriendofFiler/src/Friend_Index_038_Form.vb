'#########################################################################################################
'##　I    Friend_Index_038_Form.vb                                                                        ##
'##　I      ・038 Status Form load / Create Index  Form                                                   ##
'#########################################################################################################
''' <summary>
''' This is one borderless tab for one saved index entry. Its position, size and state live in
''' dtIndex and are copied onto the form.
''' </summary>
Public Class Friend_Index_038_Form
    ''' <summary>
    ''' One-based position of this tab's row in dtIndex; every access subtracts one, so entry 3
    ''' reads dtIndex(2). It must be set before Friend_Image_SetUP runs.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter last requested for this tab. Load handles C and O; Friend_Index_038_Control
    ''' handles O, S, R, P, G, E, T and Q.
    ''' </summary>
    Dim pvIndex_Mode As Char

    '/* 038 Form Load/Initial Proc. */
    Private Sub Friend_Index_038_Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The caller passes the entry and mode through these globals before the form is shown, so
        ' they are copied here before anything reads dtIndex.
        pvIndex_Entry = dtIndex_Form_038_Entry
        pvIndex_Mode = dtIndex_Form_038_Mode

        ' Colours come from the shared options. Friend_Image_SetUP later sets the button colours
        ' separately from the form's own.
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        With dtIndex(pvIndex_Entry - 1)

            ' Geometry is copied from the saved row, so the tab reopens where dtIndex last placed
            ' it.
            Me.Top = .Top

            Me.Left = .Left

            Me.Width = .Width

            Me.Height = .Height

            ' The process ID goes into the title, so tabs of different running instances can be
            ' told apart.
            Me.Text = "Friend_of_Filer_Index_038(" & dtProgram_Process_ID & ")"

        End With

        ' Must follow the entry assignment above, because the setup indexes dtIndex by
        ' pvIndex_Entry.
        Call Friend_Image_SetUP()

        ' Only C and O are acted on at load. Any other letter keeps the saved width and leaves the
        ' row's Mode untouched.
        Select Case pvIndex_Mode

            Case = "C"

                ' Mode C narrows the tab to a 24 pixel strip while dtIndex keeps the full width.
                ' Mode O can later restore that width.
                Me.Width = 24

                dtIndex(pvIndex_Entry - 1).Mode = "C"

            Case Is = "O"

                dtIndex(pvIndex_Entry - 1).Mode = "O"

        End Select

    End Sub

    '/* 038 コントロール要求制御　*/
    Public Sub Friend_Index_038_Control()

        ' Each request is read again from the same globals as Load, so the caller must refresh
        ' dtIndex_Form_038_Entry and dtIndex_Form_038_Mode before every call.
        pvIndex_Entry = dtIndex_Form_038_Entry
        pvIndex_Mode = dtIndex_Form_038_Mode

        ' Geometry is reapplied on every request, including Q, so a changed dtIndex row moves or
        ' resizes the tab even when the mode does nothing else.
        With dtIndex(pvIndex_Entry - 1)

            Me.Top = .Top

            Me.Left = .Left

            Me.Width = .Width

            Me.Height = .Height

        End With

        Select Case pvIndex_Mode

            Case Is = "O"

                ' Restores the saved width after a C strip and records O in the row.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width

                dtIndex(pvIndex_Entry - 1).Mode = "O"

            Case Is = "S"

                ' The highlight colours stay until the next Friend_Image_SetUP, for example an R
                ' request, repaints the button from the row's status.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case Is = "R"

                ' R rebuilds fonts, text, colours and icon from the current row, for use after
                ' dtIndex has been edited elsewhere.
                Call Friend_Image_SetUP()

            Case Is = "P"

                ' P runs the image button's click handler, which toggles the row's check mark and
                ' mirrors it to the folder data.
                Call Friend_Index_Image_Button.PerformClick()

            Case Is = "G"

                ' G opens the same context menu as a right mouse press on the index button,
                ' without needing a mouse event.
                Call Friend_Index_Button_MouseDown_Sub_Proc()

            Case Is = "E"

                ' Mode O is written to the row before the simulated click, so the row is marked
                ' open before the launch or close request runs.
                dtIndex(pvIndex_Entry - 1).Mode = "O"

                Call Friend_Index_Button.PerformClick()

            Case Is = "T"

                ' After T this instance is disposed. Any further request needs a new form.
                Me.Close()

                Me.Dispose()

            Case Is = "Q"

                ' Dummy

        End Select

    End Sub

    '/* 038 Imager /Color Set Up */
    Private Sub Friend_Image_SetUP()

        ' The current fonts are kept so they can be released once the new ones are assigned.
        Dim pvFont_01 As Font = Friend_Index_Button.Font
        Dim pvFont_02 As Font = Friend_Index_Image_Button.Font

        ' dtOption_Select_25 picks the bold size: 0 gives 9, 1 gives 9.5 and 2 gives 10 points.
        ' Any other value, for example 7, is reset to 0 in the shared option and gives 9 points.
        Select Case dtOption_Select_25

            Case = 0
                Friend_Index_Button.Font = New Font(pvFont_01.FontFamily, 9.0F, FontStyle.Bold)
            Case = 1
                Friend_Index_Button.Font = New Font(pvFont_01.FontFamily, 9.5F, FontStyle.Bold)
            Case = 2
                Friend_Index_Button.Font = New Font(pvFont_01.FontFamily, 10.0F, FontStyle.Bold)

            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvFont_01.FontFamily, 9.0F, FontStyle.Bold)

        End Select

        Friend_Index_Image_Button.Font = New Font(pvFont_02.FontFamily, 7.25F)
        ' An old font is disposed only when it is neither the form's font nor the one now on the
        ' button, so a shared font object is never freed while still in use.
        If pvFont_01 IsNot Me.Font AndAlso pvFont_01 IsNot Friend_Index_Button.Font Then pvFont_01.Dispose()
        If pvFont_02 IsNot Me.Font AndAlso pvFont_02 IsNot Friend_Index_Image_Button.Font Then pvFont_02.Dispose()

        With dtIndex(pvIndex_Entry - 1)

            ' Only statuses A, D and H go on. Any other status leaves here before text, colours or
            ' icon are touched, so the button keeps whatever it showed before.
            Select Case .Status

            '   A-Active / H-Hold / D-Deleted
                Case Is = "A", "D", "H"

            '　  F-Flder / S-Short Index / M-Multi Indx / L-List Index
                Select Case .Index_Type

                    ' The button text is built from up to four stored lines joined by CRLF. An
                    ' Index_Type other than F, S, M or L leaves the previous text in place.
                    Case = "F"

                        Friend_Index_Button.Text = .Button_01

                    Case = "S"

                        ' Type S shows Button_01 and Button_02, and adds Button_04 only when
                        ' Fuka_Line is Y.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line

                            Case = "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                    Case = "M"

                        ' Type M stacks Button_01, Button_02, then Button_03 if Comment_Line is Y,
                        ' then Button_04 if Fuka_Line is Y. With both flags Y the button shows
                        ' four lines.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line

                            Case = "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03

                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line

                            Case = "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                    Case = "L"

                        ' Type L builds its text exactly as M does.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line

                            Case = "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03

                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line

                            Case = "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04

                        End Select

                End Select

            Case Else

                Exit Sub

            End Select

            Select Case .Status

                Case = "A"

                    ' Colour mode N uses the global palette chosen by ID. S uses the row's own
                    ' ARGB numbers. Any other colour mode leaves the current colours unchanged.
                    Select Case .Color_Mode

                        Case = "N"

                            ' ID F gets the folder colours, L the shortcut colours, and every
                            ' other ID the file colours.
                            Select Case .ID

                                Case = "F"
                                    Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                    Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                Case = "L"
                                    Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                    Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                                Case Else
                                    Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                    Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font

                            End Select

                        Case = "S"
                            ' Each Colro_ field is passed to Color.FromArgb, which accepts only 0
                            ' to 255 per channel.
                            Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                            Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)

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

            ' A checked row always shows image 9 of the main form's list, whatever its status.
            ' Otherwise a deleted row shows image 7, and other rows show their own icon.
            Select Case .Check

                Case = "C"
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(9)

                Case Else

                    Select Case dtIndex(pvIndex_Entry - 1).Status

                        Case = "D"
                            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(7)

                        Case Else

                            Select Case .Image_ID

                                Case Is = "A"
                                    ' Image_Number is one-based into the icon table chosen by
                                    ' Image_ID. An unknown Image_ID clears the picture.
                                    Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(.Image_Number - 1).Image

                                Case Is = "F"
                                    Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(.Image_Number - 1).Image

                                Case Is = "I"
                                    Friend_Index_Image_Button.BackgroundImage = dtImage(.Image_Number - 1).Image

                                Case Is = "P"
                                    Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(.Image_Number - 1).Image

                                Case Else
                                    Friend_Index_Image_Button.BackgroundImage = Nothing

                            End Select

                    End Select

            End Select

        End With
    End Sub

    '/* 038 Click 起動処理 */
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        ' The click only delegates, so the same launch logic can be reached through the E
        ' request's PerformClick.
        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub

    Private Sub Friend_Index_Button_Click_Proc_Menu()

        ' A and H rows are launched, and a D row only shows a notice. Whatever the status, the
        ' close request at the end always runs.
        Select Case dtIndex(pvIndex_Entry - 1).Status

        'A-Active  H-Hold
            Case Is = "A", "H"

            Select Case dtIndex(pvIndex_Entry - 1).ID

        'F-Folder / L-List
                Case Is = "F"

                    ' A folder is opened by filling the drop globals and calling the main form's
                    ' drop routine, as though the path had been dropped on it, with status N, mode
                    ' P and entry 1.
                    dtDrop_Index_Status = "N"
                    dtDrop_Index_Mode = "P"

                    dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path

                    dtDrop_Index_Entry = 1

                    Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                    ' The path is written to the access history only after the main form has been
                    ' handed the path.
                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path

                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()

                    Exit Sub

                Case Is = "L"

                    Try

                        ' The stored path is started directly. Any failure is turned into a short
                        ' message instead of an exception, and the history is updated only when
                        ' the start succeeds.
                        Process.Start(dtIndex(pvIndex_Entry - 1).Path)

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path

                        Call Friend_Module_Access_History.Friend_Module_History_Data_Update()

                    Catch ex As Exception

                        ' Each notice is placed at the tab's top and 100 pixels to its right. The
                        ' message form reads these globals when Friend_Short_Msg_Control is
                        ' called.
                        dtShort_Mag_Top = Me.Top
                        dtShort_Msg_Left = Me.Left + 100
                        dtShort_Msg_Width = 350

                        dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"

                        Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                    End Try

                Case Is = "D"

                    Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                        Case = "P"　　'/* parge icon */

                            ' For Image_ID P, the row's Image_Number also selects the program in
                            ' dtParg_Icon that opens the file.
                            dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number

                            Try
                                ' The file path is wrapped in double quotes, so a path with spaces
                                ' reaches the program as one argument.
                                Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")

                                dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path

                                Call Friend_Module_Access_History.Friend_Module_History_Data_Update()

                            Catch ex As Exception

                                dtShort_Mag_Top = Me.Top
                                dtShort_Msg_Left = Me.Left + 100
                                dtShort_Msg_Width = 350

                                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"

                                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                            End Try

                        Case Else

                            Try

                                ' Any other Image_ID opens the stored path through Explorer.
                                Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                                dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path

                                Call Friend_Module_Access_History.Friend_Module_History_Data_Update()

                            Catch ex As Exception

                                dtShort_Mag_Top = Me.Top
                                dtShort_Msg_Left = Me.Left + 100
                                dtShort_Msg_Width = 350

                                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"

                                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                            End Try

                    End Select

            End Select

                ' A deleted row is never launched. It only shows a 300 pixel wide notice.
                Case = "D"

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 300

                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"

                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            End Select

                    ' Runs after every branch, including failed launches and the deleted notice,
                    ' so a click always ends with the main form's close request.
                    Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        ' The check flag toggles between C and a single space. Any other prior value becomes C.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then

            dtIndex(pvIndex_Entry - 1).Check = " "

        Else

            dtIndex(pvIndex_Entry - 1).Check = "C"

        End If

        ' Folder_Entry is the one-based row in dtFolder_Data_Dmy that mirrors this index entry, so
        ' the mark is copied there before the icon is redrawn.
        Dim pvFolder_Entry As Integer = dtIndex(pvIndex_Entry - 1).Folder_Entry

        dtFolder_Data_Dmy(pvFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()

    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        ' A right press on the icon is passed to the main form's routine. A left press falls
        ' through to the Click handler, which toggles the check mark.
        If e.Button = MouseButtons.Right Then

            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        End If

    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = MouseButtons.Right Then

            Call Friend_Index_Button_MouseDown_Sub_Proc()

        End If

    End Sub

    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        ' Only the New Filer request uses this start info.
        Dim pvProcessStartInfo As New ProcessStartInfo()

        ' The request is cleared first so a value left from an earlier call cannot trigger an
        ' action when the row's ID matches neither menu.
        dtFile_Call_Reqest = ""

        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry

        ' The menu is chosen by the ID in the linked folder-data row, not by dtIndex, and the
        ' rename source name comes from that row too.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID

        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID

            Case Is = "F"

                ' The selection numbers handled below sit one above the menu array index: choice 2
                ' matches dtLeft_Form_Menu(1), the delete text.
                dtLeft_Form_Req_Menu_Entry = 5
                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250

                ' The dialog blocks until the menu closes, and the choice comes back in
                ' dtLeft_Form_Select.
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

                    Case Else
                        '   Dummy

                End Select

            '*P Prgram Folder
            Case Is = "P"

                ' This call fills drCooperation_Entry. When it is positive the count passed is 8,
                ' and that is the only case in which dtLeft_Form_Menu(7), the paste line, falls
                ' within the count.
                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Cooperation_Input()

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

                ' The default here is Skip, so choices 0 and 1, or any number not listed, match no
                ' action in the dispatch below.
                dtFile_Call_Reqest = "Skip"

                Select Case dtLeft_Form_Select

                    Case = 0
                    Case = 1

                    Case = 2
                        dtFile_Call_Reqest = "New Filer"

                    Case = 3
                        dtFile_Call_Reqest = "Goto Filer"

                    Case = 4
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"

                    Case = 5
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"

                    Case = 6
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"

                    Case = 7
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"

                    Case = 8
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"

                    Case Else
                        ' Dummy

                End Select

            Case Else
            '   Dummy

        End Select

        Select Case dtFile_Call_Reqest

            Case = "New Filer"

                ' The folder is stored as a registry option before a new copy of this program is
                ' started from dcProgram_Home_Dir with the arguments 2 REG.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()

                pvProcessStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pvProcessStartInfo.Arguments = "2 REG"

                Try
                    System.Diagnostics.Process.Start(pvProcessStartInfo)
                Catch ex As Exception

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350

            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"

                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

            Case = "Goto Filer"

                Try

                    ' Goto Filer opens the dtIndex path, while New Filer uses the linked
                    ' folder-data path.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                Catch ex As Exception

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350

                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"

                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

            Case = "Delete", "Copy", "ReName", "Cut", "Paste"

                Select Case dtFile_Call_Reqest

                    Case = "ReName"

                        ' The rename dialog is given this tab's saved position and size. An empty
                        ' name after it closes counts as a cancel and ends the request before any
                        ' file access.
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

                        ' Paste targets the linked folder-data path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                End Select

                ' The file access dialog carries out whichever request is held in
                ' dtFile_Call_Reqest.
                Call Friend_File_Access_Form.ShowDialog()

                ' The completion notice appears only when dtFile_IO_Status is N.
                If dtFile_IO_Status = "N" Then

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350

                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"

                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If

                Select Case dtFile_Call_Reqest

                    ' Copy and Cut leave the main filer as it is. Delete, rename and paste make it
                    ' reload dtFolder_Call_Path through the same drop routine used for folder
                    ' clicks.
                    Case = "Copy", "Cut", "SKIP"
                        ' Nothing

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
