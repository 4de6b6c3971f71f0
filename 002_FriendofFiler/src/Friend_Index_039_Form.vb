''' <summary>
''' Shows one entry of the shared dtIndex array as a small window with a text button and an icon
''' button, taking its entry number and mode from the globals dtIndex_Form_039_Entry and
''' dtIndex_Form_039_Mode, which must be set before the form loads or before
''' Friend_Index_039_Control is called. Friend_Image_SetUP builds the button text, colors and icon
''' from the entry's Status, Index_Type, Color_Mode, Check and Image_ID fields. A left click
''' launches the entry: a folder is handed to the main filer form, a shortcut is started, and a file
''' is opened with its program or Explorer. A successful launch is recorded in history, and in most
''' paths the main form is then asked to close the index. The icon button toggles a check mark that
''' is mirrored into dtFolder_Data_Dmy. A right click opens a modal menu whose choice becomes a
''' request string that is acted on through shared globals and other forms.
''' </summary>
Public Class Friend_Index_039_Form
    ''' <summary>
    ''' 1-based entry number; every dtIndex lookup subtracts 1, so entry 1 reads dtIndex(0).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Single-letter mode copied from the global; Load acts on C and O, and
    ''' Friend_Index_039_Control acts on O, E, S, R, P, G, T and Q.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' Order matters here: the entry number must be copied before Friend_Image_SetUP reads dtIndex,
    ''' and the mode switch runs last so its width override wins over the stored width.
    ''' </summary>
    Private Sub Friend_Index_039_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_039_Entry
        pvIndex_Mode = dtIndex_Form_039_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The window takes the rectangle stored in the entry, so the caller decides placement by
        ' filling Top, Left, Width and Height beforehand.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Me.Text = "Friend_of_Filer_Index_039(" & dtProgram_Process_ID & ")"

        Call Friend_Image_SetUP()

        ' C collapses the window to 24 pixels but leaves the stored Width alone, so a later O
        ' through Friend_Index_039_Control restores the full width from dtIndex. Any other mode
        ' letter leaves Mode untouched at load.
        Select Case pvIndex_Mode
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub

    ''' <summary>
    ''' Public entry point for other forms: it re-reads both globals on every call, so one instance
    ''' can be pointed at a new entry, and it repositions the window before acting on the mode; an
    ''' unlisted letter only repositions.
    ''' </summary>
    Public Sub Friend_Index_039_Control()
        pvIndex_Entry = dtIndex_Form_039_Entry
        pvIndex_Mode = dtIndex_Form_039_Mode

        ' The repositioning runs for every mode, including T and Q, because it comes before the
        ' Select.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' E marks the entry open and then simulates a click, so it runs exactly the same
            ' launch path as a user click, including the close request at its end.
            Case "E" ' ESCapse Key Force Entry
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            ' The selection colors stay until Friend_Image_SetUP runs again, for example through
            ' mode R, which reapplies the entry's own colors.
            Case "S"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            ' P toggles the check mark through the icon button's click handler, and G opens the
            ' right-click menu as if the user had right-clicked.
            Case "P" ' Button Call
                Me.Friend_Index_Image_Button.PerformClick()
            Case "G" ' Button Call
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            ' After T the instance is disposed, so callers must not send it further requests.
            Case "T"
                Me.Close()
                Me.Dispose()
            ' Q has the same effect as an unlisted letter: the window is only repositioned.
            Case "Q"
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Refreshes fonts, text, colors and icon in that order, with early exits. A status other than
    ''' D, H or A changes only the fonts. A checked entry shows ImageList image 9. A deleted entry
    ''' shows image 7.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim wcImageNo As Integer
        Dim wcFont As Font
        Dim wcFont_2 As Font

        ' The old fonts are captured before replacement so they can be disposed once nothing uses
        ' them.
        wcFont = Me.Friend_Index_Button.Font
        wcFont_2 = Me.Friend_Index_Image_Button.Font

        ' Option 0, 1 or 2 selects a bold size of 9, 9.5 or 10 points. Any other value, for
        ' example 5, is reset in the shared option to 0, so this form and later ones use size 9.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(wcFont.FontFamily, 9, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New Font(wcFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New Font(wcFont.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(wcFont.FontFamily, 9, FontStyle.Bold)
        End Select

        Me.Friend_Index_Image_Button.Font = New Font(wcFont_2.FontFamily, 7.25)

        ' An old font is disposed only when it is neither the form's own Font object, which child
        ' controls may inherit, nor the font now assigned.
        If wcFont IsNot Me.Font AndAlso wcFont IsNot Me.Friend_Index_Button.Font Then wcFont.Dispose()
        If wcFont_2 IsNot Me.Font AndAlso wcFont_2 IsNot Me.Friend_Index_Image_Button.Font Then wcFont_2.Dispose()

        ' Builds multi-line text by Index_Type. F gives Button_01 only. S gives Button_01 and
        ' Button_02, plus Button_04 when Fuka_Line is Y. M and L also add Button_03 when
        ' Comment_Line is Y. For example, M with both flags Y gives four lines, Button_01 through
        ' Button_04, and an unknown type keeps the previous text.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "D", "H", "A"

                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    Case "M"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                            Case Else
                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                        End Select

                    Case "L"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                            Case Else
                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                            Case Else
                        End Select
                End Select

            ' Any other status leaves before colors and icon are set, so those keep their previous
            ' values.
            Case Else
                Exit Sub
        End Select


        ' Only statuses D, H and A reach this point. Under A, Color_Mode S uses the entry's own
        ' ARGB values, N uses option colors chosen by ID (F for folder, L for shortcut, anything
        ' else for file), and any other Color_Mode keeps the current colors.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"

                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "S"
                        ' Color.FromArgb takes alpha, red, green and blue in that order, and each
                        ' stored value must be 0 to 255 or it throws ArgumentException.
                        Me.Friend_Index_Button.BackColor = Drawing.Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Me.Friend_Index_Button.ForeColor = Drawing.Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)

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

        ' 1-based index into whichever icon table Image_ID selects below.
        wcImageNo = dtIndex(pvIndex_Entry - 1).Image_Number

        ' The check mark takes priority over the deleted icon, so a checked deleted entry shows
        ' image 9, not 7.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                Exit Sub
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "D"
                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                Exit Sub
        End Select

        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
            Case "I"
                Me.Friend_Index_Image_Button.BackgroundImage = dtImage(wcImageNo - 1).Image
            Case "P"
                Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wcImageNo - 1).Image
            Case "F"
                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wcImageNo - 1).Image
            Case "A"
                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wcImageNo - 1).Image
            Case Else
                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' The click only delegates, so PerformClick from mode E and a real click share the same logic.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Acts on statuses A and H by ID and shows a message for D. The folder branch exits before the
    ''' closing call, so the main form is not asked to close the index in that case; the other paths
    ''' fall through to it.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"

                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"

                        ' A folder is handed to the main form's drag-drop routine as if exactly
                        ' one path (entry count 1) had been dropped, and then added to history.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        Exit Sub

                    Case "L" ' Shortcut

                        ' Process.Start on the path lets the shell open the target by its
                        ' association. History is written only if Start does not throw, because it
                        ' follows Start inside the Try. On failure a short message appears 100
                        ' pixels right of this window.
                        Try
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            ' File History
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()

                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try

                    ' ID D is a file. With Image_ID P it starts the program stored in dtParg_Icon
                    ' at Image_Number, passing the file path wrapped in quotes so a path with
                    ' spaces, such as C:\a b\x.txt, stays one argument. Otherwise Explorer opens
                    ' the path.
                    Case "D"

                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    ' File History
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try
                            Case Else

                                Try
                                    ' Here the path is passed to Explorer without added quotes.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    ' File History
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try
                        End Select

                End Select

            ' A deleted entry launches nothing; it only shows a narrower, 300-pixel message before
            ' the close request.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' History Form Request
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles Check between C and a single space; any value other than C becomes C. The new value
    ''' is copied into the dtFolder_Data_Dmy row named by the 1-based Folder_Entry so both lists
    ''' agree, and the icon is then redrawn.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim wcFolder_Entry As Integer

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"

        End If

        wcFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(wcFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' A right click on the icon is forwarded to the main form's routine. Left clicks reach the
    ''' Click handler instead.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If

    End Sub

    ''' <summary>
    ''' Only the right button opens the menu; a left click goes through the Click handler.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If

    End Sub

    ''' <summary>
    ''' Works in two phases: the menu choice becomes a request string, then a second Select carries
    ''' it out. The string is cleared first, so an unmatched ID or a closed menu falls to the empty
    ''' Case Else.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim wcProcessStartInfo As New ProcessStartInfo()

        dtFile_Call_Reqest = ""

        ' Call Folder Moving Request
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The ID and file name come from the dtFolder_Data_Dmy row linked by Folder_Entry, not
        ' from dtIndex. ID P gets the folder menu, F gets the file menu, and any other ID gets no
        ' menu.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name


        Select Case dtFile_Call_Index_ID
            Case "P"
                ' This call sets drCooperation_Entry. When it is positive the menu shows 8 rows,
                ' otherwise 7, so the last row (index 7) is filled but not shown.
                Call Friend_Module_Registry_Sub_Cooperation_Input()

                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8 ' 項目数
                Else
                    dtLeft_Form_Req_Menu_Entry = 7 ' 項目数
                End If

                dtLeft_Form_Title = "インデックス右クリックメニュー" ' タイトル

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　" ' menu
                dtLeft_Form_Menu(1) = "・新たなファィラーで開く　" ' menu
                dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く　" ' menu
                dtLeft_Form_Menu(3) = "・フォルダの削除　" ' menu
                dtLeft_Form_Menu(4) = "・フォルダのコピー　" ' menu
                dtLeft_Form_Menu(5) = "・フォルダのリネーム　" ' menu
                dtLeft_Form_Menu(6) = "・フォルダの切り取り　" ' menu
                dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け　" ' menu

                ' Indexメニューの誤操作、バッティングを避ける
                dtLeft_Form_Req_Top = Me.Top
                ' The menu opens 250 pixels right of this window, away from the index button
                ' itself.
                dtLeft_Form_Req_Left = Me.Left + 250

                ' The dialog blocks and returns its choice in dtLeft_Form_Select, which runs one
                ' above the menu array index: 0 and 1 are close or title, and choosing
                ' dtLeft_Form_Menu(3) returns 4, Delete.
                Friend_Left_Menu_Form.ShowDialog()

                ' Preset after the dialog: choices 0 and 1 keep this value, which no dispatch case
                ' matches, so nothing runs.
                dtFile_Call_Reqest = "Skip"

                Select Case dtLeft_Form_Select
                    Case 0 ' close
                    Case 1 ' Title
                    Case 2 ' New Filer
                        dtFile_Call_Reqest = "New Filer"
                    Case 3 ' GO
                        dtFile_Call_Reqest = "Goto Filer" ' CoopLation
                    Case 4 ' Delete
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5 ' Copy 
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6 ' Rename
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7 ' Cut
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8 ' Paste
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select

            ' Same numbering offset as the folder menu: 2 is Delete through 5 is Cut. Choices 0
            ' and 1 leave the request empty.
            Case "F"
                dtLeft_Form_Req_Menu_Entry = 5 ' 項目数

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　" ' menu
                dtLeft_Form_Menu(1) = "・ファイルの削除　" ' menu
                dtLeft_Form_Menu(2) = "・ファイルのコピー　" ' menu
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　" ' menu
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　" ' menu

                ' Indexメニューの誤操作、バッティングを避ける
                dtLeft_Form_Req_Top = Me.Top
                dtLeft_Form_Req_Left = Me.Left + 250

                Friend_Left_Menu_Form.ShowDialog()

                Select Case dtLeft_Form_Select
                    Case 0 ' close
                    Case 1 ' Title
                    Case 2 ' Delete
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3 ' Copy 
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4 ' Rename
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5 ' Cut
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                End Select
        End Select

        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved as the second option folder before a new copy of the
                ' program is started from the home directory with the arguments 2 REG.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                wcProcessStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                wcProcessStartInfo.Arguments = "2 REG"

                Try
                    System.Diagnostics.Process.Start(wcProcessStartInfo)

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

            ' Goto uses the dtIndex path, while New Filer above uses the dtFolder_Data_Dmy path.
            Case "Goto Filer"
                Try
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)

                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try


            ' Rename first passes the entry's rectangle to the rename dialog. An empty name
            ' afterwards means no name was given, so the request becomes SKIP and the method
            ' leaves without touching files. Paste takes the folder row's path as its target.
            Case "Delete", "Copy", "ReName", "Paste", "Cut"

                Select Case dtFile_Call_Reqest
                    Case "ReName"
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
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                    Case Else

                End Select

                ' The file access dialog carries out the request from the shared globals. A status
                ' of N then shows an info message that includes the request's label.
                Friend_File_Access_Form.ShowDialog()
                If dtFile_IO_Status = "N" Then
                    ' 結果ダイアログ(Info)
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbNewLine & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If

                ' After Delete, ReName or Paste, dtFolder_Call_Path is handed to the main form's
                ' drag-drop routine in the same way as a folder click. Copy and Cut skip this
                ' step.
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

    End Sub

End Class
