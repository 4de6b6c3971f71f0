''' <summary>
''' Shows one index tab as a small form with a text button and an image button. Its position, size,
''' label, colours and icon all come from the shared dtIndex array entry picked by
''' dtIndex_Form_023_Entry, which counts from 1. Callers set dtIndex_Form_023_Entry and
''' dtIndex_Form_023_Mode before the form loads, or before calling Friend_Index_023_Control, which
''' reads both again and acts on the mode letter. Friend_Image_SetUP draws the entry. A left click
''' opens the entry's target, an image click toggles its check mark, and a right click opens a menu
''' whose choice travels through shared dt* variables to Friend_File_Access_Form and the main filer
''' form.
''' </summary>
Public Class Friend_Index_023_Form
    ''' <summary>
    ''' One-based position of this tab in dtIndex; every access subtracts 1, so a value of 0 or one
    ''' above the array length raises an index error.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_023_Mode; Load handles C and O, and
    ''' Friend_Index_023_Control handles O, S, R, P, G, E, T and Q.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' Font most recently given to Friend_Index_Button by Friend_Image_SetUP, kept so the next call
    ''' can dispose it once it has been replaced.
    ''' </summary>
    Private pvButton_Font As Font
    Private pvImage_Font As Font

    Private Sub Friend_Index_023_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The entry and mode are read from shared variables rather than parameters, so they must
        ' be set before the form is first shown.
        pvIndex_Entry = dtIndex_Form_023_Entry

        pvIndex_Mode = dtIndex_Form_023_Mode
        ' Folder_Index_Form の背景色と前景色を設定
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Folder_Index_Form をインデックス配列に登録されている場所に移動させる。
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The process ID in the caption tells apart the windows of several running instances.
        Me.Text = "Friend_of_Filer_Index_023(" & dtProgram_Process_ID & ")"

        ' Drawing runs before the mode switch, so a collapsed tab is already labelled when it is
        ' narrowed.
        Call Friend_Image_SetUP()
        Select Case pvIndex_Mode
            Case "C"
                ' Mode C collapses the tab to a 24-pixel strip, keeping the stored height and
                ' position, and records the collapsed state back into the entry.
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"

            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"

        End Select


    End Sub

    ''' <summary>
    ''' Called from outside after the shared entry and mode variables have been set; it always snaps
    ''' the form back to the stored geometry first, then runs the action for the mode letter.
    ''' </summary>
    Public Sub Friend_Index_023_Control()
        pvIndex_Entry = dtIndex_Form_023_Entry
        pvIndex_Mode = dtIndex_Form_023_Mode

        ' Folder_Index_Form をインデックス配列に登録されている場所に移動させる。
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' Each letter is a command. For example, mode R redraws the tab after dtIndex has changed,
        ' and mode T closes and disposes the form, so no later call on this instance may touch its
        ' controls.
        Select Case pvIndex_Mode
            Case "O"
                ' Restores the full stored width after a collapse and marks the entry open.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            Case "S"
                ' Select mode only recolours the text button with the selection colours; the next
                ' redraw (mode R) brings back the entry's own colours.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"
                Call Friend_Image_SetUP()

            Case "P"
                ' PerformClick goes through the same handler as a user click, so the check mark
                ' toggles and is mirrored into dtFolder_Data_Dmy.
                Friend_Index_Image_Button.PerformClick()

            Case "G"
                ' Opens the same context menu as a right click on the text button, without any
                ' mouse event.
                Call Friend_Index_Button_MouseDown_Sub_Proc()

            Case "E"
                ' The entry is marked open before the simulated click, so the target is opened as
                ' if the user had clicked the tab.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            Case "T"
                Me.Close()
                Me.Dispose()

            Case "Q"

        End Select

    End Sub

    ''' <summary>
    ''' Renders the tab from its dtIndex entry: the fonts first, then the label text, the colours
    ''' and the icon. Text, colours and icon change only when Status is A, D or H; for any other
    ''' status they keep whatever they showed before.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim bufFont As Font
        Dim bufImageFont As Font
        Dim bufImageNo As Integer

        bufFont = Friend_Index_Button.Font
        bufImageFont = Friend_Index_Image_Button.Font

        ' dtOption_Select_25 picks the label size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt,
        ' all bold. Any other value is reset to 0 in the shared option as well as on screen.
        Select Case dtOption_Select_25
            Case = 0
                Friend_Index_Button.Font = New Font(bufFont.FontFamily, 9, FontStyle.Bold)
            Case = 1
                Friend_Index_Button.Font = New Font(bufFont.FontFamily, 9.5, FontStyle.Bold)
            Case = 2
                Friend_Index_Button.Font = New Font(bufFont.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(bufFont.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button's font is rebuilt at 7.25 pt in the regular style on every redraw.
        Friend_Index_Image_Button.Font = New Font(bufImageFont.FontFamily, 7.25)
        ' New Font objects are made on every call, so the previous pair is disposed unless it is
        ' still the one in use. On the first call the stored fields are Nothing, so the designer's
        ' fonts are left alone.
        If pvButton_Font IsNot Nothing AndAlso pvButton_Font IsNot Friend_Index_Button.Font Then pvButton_Font.Dispose()
        If pvImage_Font IsNot Nothing AndAlso pvImage_Font IsNot Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()
        pvButton_Font = Friend_Index_Button.Font
        pvImage_Font = Friend_Index_Image_Button.Font

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case = "A", "D", "H"
                ' Index_Type decides how many lines the label has. For example, type M with
                ' Comment_Line "Y" and Fuka_Line other than "Y" gives three lines: Button_01,
                ' Button_02 and Button_03.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01

                    Case "S"
                        ' Type S never shows Button_03; only the Fuka_Line flag can add Button_04
                        ' as a third line.
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select

                    Case "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select

                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_02
                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case = "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select

                ' Active entries take colours from their Color_Mode, while held and deleted
                ' entries take the fixed hold or delete option colours.
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' In normal colour mode the ID chooses the palette: F uses the
                                ' folder colours, L the shortcut colours and any other ID the file
                                ' colours.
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
                                ' Custom colour mode builds ARGB colours from the entry's stored
                                ' alpha, red, green and blue numbers; Color.FromArgb throws if any
                                ' of them is outside 0 to 255.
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

                bufImageNo = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Icon priority: a checked entry shows ImageList image 9, otherwise a deleted
                ' entry shows image 7, otherwise Image_ID chooses one of four icon arrays. An
                ' unknown Image_ID clears the icon.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "A"
                                        ' Image_Number counts from 1 like the index entry, so it
                                        ' is reduced by 1 to address the icon array.
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(bufImageNo - 1).Image

                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(bufImageNo - 1).Image

                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(bufImageNo - 1).Image

                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(bufImageNo - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select

    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()

    End Sub
    ''' <summary>
    ''' Opens the entry's target according to its ID: F shows the folder in the main filer, L starts
    ''' the registered shortcut, and D opens a file. A deleted entry only gets a message. After
    ''' every branch except F, the main form is asked to close the index.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case = "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case = "F"
                        ' These shared drop variables make the main form's drag-drop routine treat
                        ' the click like a folder dropped onto the first pane, so the main filer
                        ' moves to this path.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()
                        ' Leaving here skips the close request at the end, so folder tabs stay
                        ' open after navigating.
                        Exit Sub
                    Case = "L"
                        Try
                            ' The path is passed straight to Process.Start. It is added to history
                            ' only when the start does not throw; a failure shows a short warning
                            ' near the tab instead.
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try
                    Case = "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' For icon type P the program stored under that icon entry is
                                    ' launched with the file path, in double quotes, as its
                                    ' argument, so paths with spaces stay one argument.
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try
                            Case Else
                                Try
                                    ' Other file entries are handed to Explorer with the path as
                                    ' the argument.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try
                        End Select

                End Select
            ' A deleted entry is not opened; the user only gets a warning, and then the close
            ' request below still runs.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select
        ' Reached by every branch that did not exit early, including the failure and unknown-ID
        ' paths.
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()


    End Sub

    ''' <summary>
    ''' Toggles the check flag between "C" and a single space and copies it into the matching folder
    ''' record, so both arrays agree. The redraw then swaps the icon to or from ImageList image 9.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Dim bufFolderEntry As Integer
        bufFolderEntry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' Folder_Entry is also 1-based; the folder record is what the main filer uses, so skipping
        ' this copy would let the tab and the folder data disagree.
        dtFolder_Data_Dmy(bufFolderEntry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' A right click on the icon is passed on to the main form's own menu routine instead of this
    ''' form's menu.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()

        End If


    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub

    ''' <summary>
    ''' Builds and shows the right-click menu for the folder record linked to this tab, turns the
    ''' chosen item into a request word in dtFile_Call_Reqest, and then carries the request out. It
    ''' starts Friend_of_Filer or Explorer, or sends it to Friend_File_Access_Form and refreshes the
    ''' main filer.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim bufProcessStartInfo As New System.Diagnostics.ProcessStartInfo() ' プロセス情報

        Dim bufFolderEntry As Integer
        Dim bufFolderCallIndexID As Char

        Dim bufShort_Mag_Top As Short      ' 補助メッセージ画面の表示位置
        Dim bufShort_Msg_Left As Short     ' 補助メッセージ画面の表示位置
        Dim bufShort_Msg_Width As Short    ' 補助メッセージ画面の表示幅

        ' The request is cleared first, so closing the menu without a choice leaves no request
        ' from an earlier call, and the final Select does nothing.
        dtFile_Call_Reqest = ""

        '' ============================================================================================
        '' フォルダ配列の添え字を取得する。
        bufFolderEntry = dtIndex(pvIndex_Entry - 1).Folder_Entry

        ''=============
        '' フォルダと対応するインデックスと保存場所を取得する。
        dtFile_Call_Folder_Entry = bufFolderEntry
        ' The folder record's ID, not the index entry's ID, picks the menu: P gives the eight-item
        ' folder menu and F the five-item file menu. Any other ID shows no menu.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        '' ============================================================================================
        '' フォルダに対応したファイル処理を行う。
        bufFolderCallIndexID = dtFile_Call_Index_ID
        Select Case bufFolderCallIndexID
            Case = "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()
                ' The number of menu items passed to the menu form is 8 when the cooperation
                ' registry data reports a positive drCooperation_Entry, and 7 otherwise, which
                ' leaves the paste item out.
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
                ' ShowDialog blocks until the menu closes; the menu form reports the choice in
                ' dtLeft_Form_Select.
                Friend_Left_Menu_Form.ShowDialog()

                dtFile_Call_Reqest = "Skip"
                ' Selection numbers run one above the array positions. 1 is the close item at
                ' dtLeft_Form_Menu(0), and 2 picks dtLeft_Form_Menu(1), the new filer item. 0 also
                ' means nothing was chosen.
                Select Case dtLeft_Form_Select
                    Case 0, 1
                        '' Nothing Process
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

            Case = "F"
                ' The file menu sets no title, so dtLeft_Form_Title keeps whatever value was set
                ' last.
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
                    Case 0, 1
                        '' Nothing Process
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

        ' Skip and the empty string match no case here, so closing the menu ends the routine
        ' without side effects.
        Select Case dtFile_Call_Reqest
            Case "New Filer"

                ' The folder path is saved to the registry as the second folder option, and the
                ' new process gets the arguments "2 REG" so it can read that setting when it
                ' starts.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                bufProcessStartInfo.FileName = dcProgram_Home_Dir & "\" & "Friend_of_Filer.exe"
                bufProcessStartInfo.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(bufProcessStartInfo)
                Catch ex As Exception
                    bufShort_Mag_Top = Me.Top
                    bufShort_Msg_Left = Me.Left + 100
                    bufShort_Msg_Width = 350
                    dtShort_Mag_Top = bufShort_Mag_Top
                    dtShort_Msg_Left = bufShort_Msg_Left
                    dtShort_Msg_Width = bufShort_Msg_Width
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

            Case "Goto Filer"

                Try
                    ' Unlike New Filer, this uses the index entry's own path rather than the
                    ' folder record's path.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    bufShort_Mag_Top = Me.Top
                    bufShort_Msg_Left = Me.Left + 100
                    bufShort_Msg_Width = 350
                    dtShort_Mag_Top = bufShort_Mag_Top
                    dtShort_Msg_Left = bufShort_Msg_Left
                    dtShort_Msg_Width = bufShort_Msg_Width
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Try

            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"

                        ' The rename dialog is given the tab's geometry from dtIndex so it can
                        ' place itself over this tab.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                        Friend_Menu_ReName_Form.ShowDialog()

                        ' An empty name from the rename dialog counts as a cancel, and the routine
                        ' ends before the file dialog and the refresh.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If

                    Case "Paste"
                        ' Paste goes into the folder record's path, while Copy and Cut only store
                        ' what to paste later.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select

                ' Friend_File_Access_Form carries out the request named in dtFile_Call_Reqest and
                ' reports back through dtFile_IO_Status; "N" triggers the success message below.
                Friend_File_Access_Form.ShowDialog()

                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbNewLine & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy and Cut change no folder contents, so only Delete, ReName and Paste refresh
                ' the main filer, at the path left in dtFolder_Call_Path.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                        ' Nothing exec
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
