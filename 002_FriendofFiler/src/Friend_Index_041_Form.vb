''' <summary>
''' Shows one entry of the shared dtIndex array as a small form with a text button and an image
''' button. Load and Friend_Index_041_Control read a 1-based entry number and a one-character mode
''' from the globals dtIndex_Form_041_Entry and dtIndex_Form_041_Mode, place the form on the bounds
''' stored in that entry, then act on the mode. Friend_Image_SetUP draws the entry's label text,
''' colors and icon. A left click on the text opens the entry. A click on the image toggles a check
''' mark that is also copied into dtFolder_Data_Dmy. A right click opens a menu whose choice is
''' carried out through shared dt variables and modal dialog forms.
''' </summary>
Public Class Friend_Index_041_Form
    ''' <summary>
    ''' 1-based entry number into dtIndex; every access subtracts 1. It is reloaded from the global
    ''' on Load and on each Control call, so later handlers act on the entry of the most recent
    ''' call.
    ''' </summary>
    Private pvIndex_Entry As Integer
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' These hold the fonts last put on the two buttons, so that Friend_Image_SetUP can dispose of
    ''' the font it replaces.
    ''' </summary>
    Private pvFont_Index As Font
    Private pvFont_Image As Font

    Private Sub Friend_Index_041_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These must be read first, because the bounds, the title setup and the drawing below all
        ' index dtIndex with this entry; an entry of 0 would make dtIndex(-1) throw.
        pvIndex_Entry = dtIndex_Form_041_Entry
        pvIndex_Mode = dtIndex_Form_041_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The form takes the position and size stored in the entry, so the tile appears where the
        ' index layout placed it.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top : Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width : Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The title carries the process ID, so forms from separate running copies of the program
        ' get distinct captions.
        Me.Text = "Friend_of_Filer_Index_041(" & dtProgram_Process_ID & ")"

        ' The entry is drawn before the mode is applied, so the "C" narrowing below works on a
        ' form whose content is already set.
        Call Friend_Image_SetUP()

        ' "C" narrows the form to 24 pixels and records C in the entry; "O" keeps the stored width
        ' and records O; any other mode leaves the entry's Mode unchanged.
        Select Case pvIndex_Mode
            Case "C" : Me.Width = 24 : dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O" : dtIndex(pvIndex_Entry - 1).Mode = "O"

        End Select


        Exit Sub
    End Sub

    Public Sub Friend_Index_041_Control()
        ' Other code sets the two globals and then calls this, so one form instance can be pointed
        ' at a new entry or given a new command.
        pvIndex_Entry = dtIndex_Form_041_Entry
        pvIndex_Mode = dtIndex_Form_041_Mode

        ' Bounds are reset on every call, which undoes an earlier 24-pixel "C" narrowing before
        ' the mode is handled.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top : Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width : Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O" : Me.Width = dtIndex(pvIndex_Entry - 1).Width : dtIndex(pvIndex_Entry - 1).Mode = "O"               '「表示」
            ' "S" applies the selection colors only; they stay until Friend_Image_SetUP redraws,
            ' for example through "R" or "P".
            Case "S" : Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font                                        '「選択着色」

            Case "R" : Call Friend_Image_SetUP()                                                                        '「再表示」

            ' PerformClick runs the same handler as a user click, so the check toggle, the
            ' dtFolder_Data_Dmy copy and the redraw all happen.
            Case "P" : Friend_Index_Image_Button.PerformClick()                                                         '「チェック反転」

            ' "G" opens the same right-click menu that a right mouse button on the text button
            ' would open.
            Case "G" : Call Friend_Index_Button_MouseDown_Sub_Proc()                                                    '「右ボタン処理」

            ' "E" marks the entry as shown and then opens it exactly as a left click would.
            Case "E" : dtIndex(pvIndex_Entry - 1).Mode = "O"                                                            '「番号指定表示」
                Friend_Index_Button.PerformClick()

            Case "T" : Me.Close() : MyBase.Dispose()                                                                    '「閉じる」

            ' "Q", and any mode character not listed, does nothing.
            Case "Q" :                                                                                                  '「終了準備中」

        End Select

        Exit Sub
    End Sub

    ''' <summary>
    ''' Sets the two button fonts, then, only for entries with status A, D or H, builds the label
    ''' text, colors and icon from the entry's fields.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim mxCurrent_Font As Font

        mxCurrent_Font = Friend_Index_Button.Font

        ' Option 25 picks 9, 9.5 or 10 pt bold. Any other value is written back as 0 into the
        ' shared option; for example 7 becomes 0 and gives 9 pt.
        Select Case dtOption_Select_25
            Case 0 : Friend_Index_Button.Font = New Font(mxCurrent_Font.FontFamily, 9.0, FontStyle.Bold)
            Case 1 : Friend_Index_Button.Font = New Font(mxCurrent_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2 : Friend_Index_Button.Font = New Font(mxCurrent_Font.FontFamily, 10.0, FontStyle.Bold)
            Case Else : dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(mxCurrent_Font.FontFamily, 9.0, FontStyle.Bold)
        End Select
        ' The new font is always a fresh object, so on each call after the first the previous font
        ' is disposed of. On the first call the field is Nothing and the designer's font is left
        ' alone.
        If pvFont_Index IsNot Nothing AndAlso pvFont_Index IsNot Friend_Index_Button.Font Then pvFont_Index.Dispose()
        pvFont_Index = Friend_Index_Button.Font

        mxCurrent_Font = Friend_Index_Image_Button.Font
        ' The image button always gets a 7.25 pt regular font in the current family.
        Friend_Index_Image_Button.Font = New Font(mxCurrent_Font.FontFamily, 7.25)
        If pvFont_Image IsNot Nothing AndAlso pvFont_Image IsNot Friend_Index_Image_Button.Font Then pvFont_Image.Dispose()
        pvFont_Image = Friend_Index_Image_Button.Font

        ' For statuses other than A, D and H the text, colors and icon keep whatever they had
        ' before.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"

                ' "F" gives one line. "S" gives two lines, plus Button_04 when Fuka_Line is Y. "M"
                ' and "L" also add Button_03 when Comment_Line is Y, before Button_04. For
                ' example, type M with both flags Y gives four lines: 01, 02, 03, 04.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F" : Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01

                    Case "S" : Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N" : ' OK No
                            Case "Y" : Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04  'Fuka_Line
                        End Select

                    Case "M" : Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N" : ' OK No
                            Case "Y" : Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03    'Comment
                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N" : ' OK No
                            Case "Y" : Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04  'Fuka_Line
                        End Select

                    Case "L" : Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N" : ' OK No
                            Case "Y" : Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03   'Comment
                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N" : ' OK No
                            Case "Y" : Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04   'Fuka_Line
                        End Select

                End Select

                ' Status A takes its colors from Color_Mode. With N they follow ID: F uses folder
                ' colors, L uses shortcut colors, and any other ID uses file colors. With S they
                ' use the entry's own ARGB values. Any other Color_Mode leaves the colors as they
                ' were.
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N" : Select Case dtIndex(pvIndex_Entry - 1).ID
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
                                ' Color.FromArgb throws ArgumentException if any stored component
                                ' is outside 0 to 255.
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

                Dim mxImage_Number As Integer
                ' Image_Number is a 1-based index into whichever icon table Image_ID selects
                ' below.
                mxImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number

                ' A checked entry shows ImageList image 9 whatever its status. An unchecked
                ' deleted entry shows image 7. Otherwise Image_ID picks the table, and an unknown
                ' Image_ID clears the image.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C" : Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D" : Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)

                            Case Else
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "A" : Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(mxImage_Number - 1).Image
                                    Case "F" : Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(mxImage_Number - 1).Image
                                    Case "I" : Friend_Index_Image_Button.BackgroundImage = dtImage(mxImage_Number - 1).Image
                                    Case "P" : Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(mxImage_Number - 1).Image
                                    Case Else : Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select
        Exit Sub
    End Sub

    '
    '
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' Left-click behaviour lives in a separate procedure.
        Call Friend_Index_Button_Click_Proc_Menu()

        Exit Sub
    End Sub
    '
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' Acts by Status, and for A or H by ID. Every path except the folder case ends by asking
        ' the main form to close the index.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' A folder entry is handed to the main form through the dtDrop globals:
                        ' status N, mode P, the path, and entry 1. The path is then added to
                        ' history, and Exit Sub skips the close request, so the index stays open
                        ' for folders.
                        dtDrop_Index_Status = "N" : dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1

                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        Exit Sub
                    Case "L"
                        ' The path is given straight to Process.Start for the shell to resolve.
                        ' History is updated only if the start succeeds. A failure shows a warning
                        ' 100 pixels right of this form.
                        Try
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' The program path comes from the dtParg_Icon row chosen by
                                ' Image_Number, with that row also left in the global
                                ' dtParg_Icon_Entry. The entry path is wrapped in double quotes so
                                ' spaces in it stay one argument.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, Chr(34) & dtIndex(pvIndex_Entry - 1).Path & Chr(34))
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else

                                Try
                                    ' Other D entries pass the path to EXPLORER.EXE instead of
                                    ' starting it directly.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select

            ' A deleted entry only shows a warning, which uses a 300-pixel message width.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

        Exit Sub
    End Sub
    '
    '
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' Check toggles between "C" and a single space; any value other than "C" becomes "C".
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        Dim mxFolder_Entry As Integer
        ' Folder_Entry is a 1-based link to the matching dtFolder_Data_Dmy row. Copying the check
        ' keeps both arrays in step, and the redraw then shows or clears check image 9.
        mxFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry

        dtFolder_Data_Dmy(mxFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()

        Exit Sub
    End Sub
    '
    '
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' A right click on the image calls the main form's Left_Button procedure.
        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        End If
        Exit Sub
    End Sub
    '
    '
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
        Exit Sub
    End Sub
    '
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        ' Fills the shared dtLeft_Form globals and shows Friend_Left_Menu_Form modally. The
        ' selection it leaves in dtLeft_Form_Select is turned into a dtFile_Call_Reqest string,
        ' and the match further down carries that request out.
        Dim mxAttr As New ProcessStartInfo

        ' The request is cleared first, so an ID other than P or F ends with no action.
        dtFile_Call_Reqest = ""

        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The ID, and later the paths for New Filer and Paste, come from the dtFolder_Data_Dmy
        ' row, not from dtIndex.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            '
            Case "P"
                ' The registry read sets drCooperation_Entry. When it is positive the requested
                ' menu count is 8, otherwise 7; the texts for indices 0 to 7 are written either
                ' way.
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
                Friend_Left_Menu_Form.ShowDialog()
                '

                dtFile_Call_Reqest = "Skip"

                ' A selection number is one more than the menu index of its text. For example, the
                ' folder-delete text at index 3 returns 4, which maps to "Delete".
                Select Case dtLeft_Form_Select
                    Case 0 : ' Skip
                    Case 1 : ' Skip
                    Case 2 : dtFile_Call_Reqest = "New Filer"
                    Case 3 : dtFile_Call_Reqest = "Goto Filer"
                    Case 4 : dtFile_Call_Reqest = "Delete" : dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5 : dtFile_Call_Reqest = "Copy" : dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6 : dtFile_Call_Reqest = "ReName" : dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7 : dtFile_Call_Reqest = "Cut" : dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8 : dtFile_Call_Reqest = "Paste" : dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                    Case Else ' Skip
                End Select
            Case "F"
                ' The file menu offers five texts with the same plus-one mapping and has no Paste
                ' choice. Choices 0 and 1 leave the request empty.
                dtLeft_Form_Req_Menu_Entry = 5

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()
                '
                Select Case dtLeft_Form_Select
                    Case 0 : ' Skip
                    Case 1 : ' Skip
                    Case 2 : dtFile_Call_Reqest = "Delete" : dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3 : dtFile_Call_Reqest = "Copy" : dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4 : dtFile_Call_Reqest = "ReName" : dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5 : dtFile_Call_Reqest = "Cut" : dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case Else ' Skip
                End Select
        End Select
        '
        Select Case dtFile_Call_Reqest
            '
            '
            Case "New Filer"

                ' The folder path is saved to option 02 and to the registry. Then another copy of
                ' the program is started from its home directory with the arguments "2 REG".
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()


                mxAttr.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                mxAttr.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(mxAttr)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
                '
                '
            Case "Goto Filer"
                Try
                    ' Windows Explorer opens the dtIndex path here, while New Filer uses the
                    ' dtFolder_Data_Dmy path.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
                '
                '
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    ' The rename dialog gets the tile's bounds. An empty name afterwards cancels:
                    ' the request becomes "SKIP" and the sub exits before the file dialog.
                    Case "ReName"
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        '
                        Friend_Menu_ReName_Form.ShowDialog()
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If

                    Case "Paste"
                        ' Paste targets the row's own path as the destination folder.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                '
                Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy and Cut send nothing to the main form. Delete, ReName and Paste send
                ' dtFolder_Call_Path through the same dtDrop globals as a left click on a folder.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N" : dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1

                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select

                '
        End Select

        Exit Sub
    End Sub
End Class
