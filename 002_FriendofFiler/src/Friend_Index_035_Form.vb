''' <summary>
''' Shows one entry of the shared dtIndex array as a small window holding a text button and an image
''' button, and turns clicks on them into actions in the main filer. Load and
''' Friend_Index_035_Control both take the entry number and mode from the globals
''' dtIndex_Form_035_Entry and dtIndex_Form_035_Mode, so callers must set those before showing the
''' form or calling Control. Friend_Image_SetUP draws the entry's text, colours and icon. A text
''' click opens the target, an image click toggles a check mark stored back into dtFolder_Data_Dmy,
''' and a right-click opens a file menu through Friend_Left_Menu_Form and Friend_File_Access_Form.
''' Requests, results and messages pass through module-level globals, not through parameters or
''' return values.
''' </summary>
Public Class Friend_Index_035_Form

    ''' <summary>
    ''' One-based position in dtIndex; every access subtracts 1, so entry 1 reads dtIndex(0).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Command character copied from the global at Load and again on each Control call; it picks
    ''' the branch taken in those two methods.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' False until the first Friend_Image_SetUP call finishes; it tells that method whether the
    ''' fonts it replaces were created by an earlier call and may be disposed.
    ''' </summary>
    Dim pvFont_Created As Boolean

    ''' <summary>
    ''' Copies entry and mode, applies the option colours, takes position and size from the stored
    ''' entry, draws the content, and only then applies the opening mode.
    ''' </summary>
    Private Sub Friend_Index_035_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pvIndex_Entry = dtIndex_Form_035_Entry
        pvIndex_Mode = dtIndex_Form_035_Mode

        Me.ForeColor = dtOption_Color_Form_Font

        Me.BackColor = dtOption_Color_Form_Color

        ' Geometry comes from the stored entry, so the window opens where that index was last
        ' placed.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Me.Text = "Friend_of_Filer_Index_035(" & dtProgram_Process_ID & ")"

        ' Content is drawn before the mode is applied, so a collapsed form still has its text,
        ' colours and icon ready for when it is widened.
        Call Friend_Image_SetUP()

        Select Case pvIndex_Mode
            Case "C"

                ' Mode "C" keeps top, left and height but narrows the window to a 24-pixel strip;
                ' the entry's Mode records it so other code can see the state. Modes other than
                ' "C" and "O" leave Mode unchanged.
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"

            Case "O"

                dtIndex(pvIndex_Entry - 1).Mode = "O"

        End Select

    End Sub
    ''' <summary>
    ''' Command entry point called from outside while the form is open. It re-reads the globals,
    ''' resets geometry, then acts on the mode: O widen, S highlight, R redraw, P image click, G
    ''' right-click menu, E open, T close, Q nothing. Unknown modes only reset geometry.
    ''' </summary>
    Public Sub Friend_Index_035_Control()

        pvIndex_Entry = dtIndex_Form_035_Entry
        pvIndex_Mode = dtIndex_Form_035_Mode

        ' Geometry is reset before any mode is handled, so even "Q" restores the stored width of a
        ' form that Load narrowed to 24.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode

            Case "O"

                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            Case "S"

                ' Mode "S" only swaps in the selection colours; they stay until a redraw ("R", an
                ' image click or a check toggle) puts back the entry's own colours.
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"

                Call Friend_Image_SetUP()

            Case "P"

                ' PerformClick raises the image button's Click event, so "P" toggles the check
                ' mark exactly as a mouse click would.
                Call Me.Friend_Index_Image_Button.PerformClick()

            Case "G"

                Call Friend_Index_Button_MouseDown_Sub_Proc()

            Case "E"

                ' The entry is recorded as open before the text-button click is replayed.
                dtIndex(pvIndex_Entry - 1).Mode = "O"

                Call Me.Friend_Index_Button.PerformClick()

            Case "T"

                ' After Close and Dispose this instance cannot be shown again, so a later command
                ' for this entry needs a new form.
                Me.Close()
                Me.Dispose()

            Case "Q"

                '何もしない

        End Select

    End Sub
    ''' <summary>
    ''' Sets fonts from option dtOption_Select_25 (0 → 9pt, 1 → 9.5pt, 2 → 10pt, anything else is
    ''' reset to 0 and uses 9pt), with a 7.25pt image button. Then, only for status A, D or H, it
    ''' builds the button text, colours and icon.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim pvIcon_Entry As Integer
        Dim pvButton_Font As Font
        Dim pvImage_Font As Font

        ' The current fonts are captured before they are replaced, so they can be disposed once
        ' the new ones are assigned.
        pvButton_Font = Friend_Index_Button.Font
        pvImage_Font = Friend_Index_Image_Button.Font

        Select Case dtOption_Select_25
            Case 0

                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)

            Case 1

                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.5, FontStyle.Bold)

            Case 2

                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 10, FontStyle.Bold)

            Case Else

                ' The out-of-range option is written back as 0, so every later reader of the
                ' global also sees a valid value.
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)

        End Select

        Friend_Index_Image_Button.Font = New Font(pvImage_Font.FontFamily, 7.25)

        ' On the first call the old fonts are the ones the form started with, so disposal is
        ' skipped. On later calls the fonts made by the previous call are disposed, and the IsNot
        ' test stops a font still in use from being disposed.
        If pvFont_Created Then
            If pvButton_Font IsNot Friend_Index_Button.Font Then pvButton_Font.Dispose()
            If pvImage_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()
        End If
        pvFont_Created = True

        ' Statuses other than A, D and H return here after the font change, leaving any earlier
        ' text, colours and icon as they were.
        Select Case dtIndex(pvIndex_Entry - 1).Status

            Case "A", "D", "H"

            Case Else

                Exit Sub

        End Select

        ' Index_Type sets the number of text lines. F uses Button_01 only. S uses Button_01 and
        ' Button_02, plus Button_04 when Fuka_Line is "Y". M and L add Button_03 when Comment_Line
        ' is "Y", then Button_04 when Fuka_Line is "Y". Example: M with both flags "Y" gives four
        ' lines, 01/02/03/04. Flag values other than "Y" add nothing, and other types keep the old
        ' text.
        Select Case dtIndex(pvIndex_Entry - 1).Index_Type

            Case "F"

                Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01

            Case "S"

                Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                              dtIndex(pvIndex_Entry - 1).Button_02

                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "N"
                    Case "Y"
                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf &
                                                      dtIndex(pvIndex_Entry - 1).Button_04
                End Select

            Case "M"

                Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                              dtIndex(pvIndex_Entry - 1).Button_02

                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "N"
                    Case "Y"

                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf &
                                                  dtIndex(pvIndex_Entry - 1).Button_03


                End Select

                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "N"
                    Case "Y"

                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf &
                                                  dtIndex(pvIndex_Entry - 1).Button_04

                End Select

            Case "L"

                Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf &
                                              dtIndex(pvIndex_Entry - 1).Button_02

                Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                    Case "N"
                    Case "Y"

                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf &
                                                      dtIndex(pvIndex_Entry - 1).Button_03
                End Select

                Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                    Case "N"
                    Case "Y"
                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf &
                                                      dtIndex(pvIndex_Entry - 1).Button_04
                End Select

        End Select

        ' Status A colours depend on Color_Mode. With "N" they come from the option colours for
        ' folder (ID "F"), shortcut (ID "L") or file (any other ID). With "S" they come from the
        ' entry's own ARGB numbers. Any other Color_Mode keeps the current colours. H and D use
        ' the hold and delete colours.
        Select Case dtIndex(pvIndex_Entry - 1).Status

            Case "A"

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

                        ' Color.FromArgb takes alpha, red, green and blue in that order; each
                        ' stored number must be 0 to 255, or it throws ArgumentException.
                        Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                                                          dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                                                          dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                                                          dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                                                          dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                                                          dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                                                          dtIndex(pvIndex_Entry - 1).Colro_F_B_No)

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

        ' Image_Number is one-based in the same way as the entry number; it indexes whichever icon
        ' table Image_ID selects below.
        pvIcon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number

        ' A checked entry shows ImageList item 9 whatever its status. Otherwise a deleted entry
        ' shows item 7, and the rest take their icon from the table named by Image_ID.
        Select Case dtIndex(pvIndex_Entry - 1).Check

            Case "C"

                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(9)

                Exit Sub

            Case Else

                Select Case dtIndex(pvIndex_Entry - 1).Status

                    Case "D"

                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images.Item(7)

                    Case Else

                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                            Case "A"

                                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvIcon_Entry - 1).Image

                            Case "F"

                                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvIcon_Entry - 1).Image

                            Case "I"

                                Me.Friend_Index_Image_Button.BackgroundImage = dtImage(pvIcon_Entry - 1).Image

                            Case "P"

                                Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvIcon_Entry - 1).Image

                            Case Else

                                Me.Friend_Index_Image_Button.BackgroundImage = Nothing

                        End Select

                End Select

        End Select

    End Sub
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub
    ''' <summary>
    ''' Runs the entry's action for status A or H, chosen by ID. A folder (F) is loaded into the
    ''' main filer. A shortcut (L) is started through Process.Start. A file (D) opens with its
    ''' registered program when Image_ID is "P", otherwise through EXPLORER.EXE. Status D only shows
    ''' a notice. Start failures show a short warning message.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Dim plDrop_Index_Path As String

        Select Case dtIndex(pvIndex_Entry - 1).Status

            Case "A", "H"

                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"

                        ' These drop globals are read by the main form's drag-drop routine, so
                        ' they must be set before the call.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1

                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        ' History is recorded only after the folder has been passed to the main
                        ' filer.
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path

                        Call Friend_Module_History_Data_Update()

                        ' Only the folder branch returns here, so it skips the close request at
                        ' the end and leaves the index open.
                        Exit Sub

                    Case "L"

                        Try
                            plDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                            ' History is recorded only if Start does not throw, because the update
                            ' follows it inside the Try.
                            System.Diagnostics.Process.Start(plDrop_Index_Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path

                            Call Friend_Module_History_Data_Update()

                        Catch ex As Exception
                            ' The warning message is placed at this form's top, 100 pixels to the
                            ' right of its left edge, and 350 pixels wide.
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

                                ' The entry's Image_Number doubles as the one-based index into
                                ' dtParg_Icon, whose Path is the program that receives the file.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number

                                Try
                                    ' The file path is wrapped in double quotes so a path with
                                    ' spaces, such as C:\My Docs\a.txt, reaches the program as one
                                    ' argument.
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path,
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

                                    plDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path

                                    ' The stored path is given to EXPLORER.EXE as its argument, so
                                    ' Explorer opens it.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", plDrop_Index_Path)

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

            ' A deleted entry performs no action and only shows a notice before the close request
            ' below.
            Case "D"

                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"

                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' Reached after the shortcut and file branches, after the deleted notice, and for any
        ' status or ID that matched nothing; it asks the main form to close the index.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub
    ''' <summary>
    ''' Toggles Check between "C" and a single space, copies it to the folder record at Folder_Entry
    ''' (also one-based), and redraws so the icon follows the new state.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Dim plFolder_Entry As Integer

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        plFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry

        dtFolder_Data_Dmy(plFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' A right-click on the image button is passed to the main form's Left_Button routine instead
    ''' of opening this form's own menu.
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
    ''' Builds and runs the right-click menu for the entry's folder record. Its ID selects the menu:
    ''' "P" gets folder commands, "F" gets file commands. The chosen item becomes a request string
    ''' in dtFile_Call_Reqest, which the second Select then carries out. Delete, ReName and Paste
    ''' end by refreshing the main filer.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim p As New System.Diagnostics.ProcessStartInfo

        ' Cleared first so that an ID other than "P" or "F" leaves an empty request and ends at
        ' the Case Else exit.
        dtFile_Call_Reqest = ""

        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' ID and file name come from dtFolder_Data_Dmy, not from dtIndex, using the entry's
        ' Folder_Entry.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID

            Case "P"

                ' Reads the cooperation settings from the registry. When drCooperation_Entry is
                ' above zero the menu count is 8, so the paste item at index 7 is shown; otherwise
                ' only 7 items are offered.
                Call Friend_Module_Registry_Sub_Cooperation_Input()

                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
                    dtLeft_Form_Req_Menu_Entry = 7
                End If

                dtLeft_Form_Title = "インデックス右クリックメニュー"

                ' In these labels a dtLeft_Form_Select value of n pairs with dtLeft_Form_Menu(n -
                ' 1). For example, 2 maps to the new-filer item at index 1, and 8 to paste at
                ' index 7.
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

                ' ShowDialog blocks until the menu closes, so dtLeft_Form_Select holds the choice
                ' when the next lines read it.
                Call Friend_Left_Menu_Form.ShowDialog()

                ' Defaults to "Skip", which matches no case below, so values 0, 1 or anything
                ' unlisted end without action.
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

            Case "F"

                ' The file menu has five items and does not set dtLeft_Form_Title, so it keeps
                ' whatever title was last stored. Unlisted selections leave the request empty.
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

                ' The folder path is saved to option and registry first, so the new instance
                ' started with arguments "2 REG" can read it there.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                'レジストリ書き込み処理
                Call Friend_Module_Registry_Sub_Folder_Save()

                ' The new instance is the same program, started from dcProgram_Home_Dir.
                p.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"

                p.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(p)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"

                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

                ' Starting a new filer does not refresh the current one, so the method returns
                ' here.
                Exit Sub

            Case "Goto Filer"

                Try
                    ' Explorer receives the path stored in dtIndex, not the one in the folder
                    ' record used elsewhere in this method.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたフォルダにアクセスできません。"

                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

                Exit Sub

            Case "Delete", "Copy", "Cut", "ReName", "Paste"

                Select Case dtFile_Call_Reqest

                    Case "ReName"

                        ' The rename dialog is given the index's geometry so it can open over the
                        ' entry.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                        Call Friend_Menu_ReName_Form.ShowDialog()

                        ' An empty new name means the rename was cancelled; the request is marked
                        ' SKIP and nothing is done.
                        If dtFile_ReName_File_Name = "" Then

                            dtFile_Call_Reqest = "SKIP"

                            Exit Sub

                        End If

                    Case "Paste"

                        ' Paste targets the folder record's own path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                End Select

                ' The file access dialog carries out the request from the globals;
                ' dtFile_IO_Status "N" afterwards triggers the completion notice.
                Call Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then

                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf &
                                  "リクエストを実行しました。"

                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If

                ' Copy and Cut stop here; Delete, ReName and Paste go on to refresh the main
                ' filer.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"

                        Exit Sub

                End Select

            Case Else

                Exit Sub

        End Select

        ' The main filer is reloaded from dtFolder_Call_Path with the same drop settings the
        ' folder click uses, so it shows the result of the file operation.
        dtDrop_Index_Status = "N"
        dtDrop_Index_Mode = "P"
        dtDrop_Index_Path = dtFolder_Call_Path
        dtDrop_Index_Entry = 1

        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

    End Sub

End Class
