''' <summary>
''' Shows one index tab as a borderless strip over the rectangle stored in a shared dtIndex record,
''' and acts on that record when clicked. Callers choose the record and action by setting
''' dtIndex_Form_019_Entry (1-based) and dtIndex_Form_019_Mode before Load or before each
''' Friend_Index_019_Control call; both are copied into the private fields and used as
''' dtIndex(pvIndex_Entry - 1) throughout. Friend_Image_SetUP draws the caption, colours and icon
''' from the record, and every action that changes the record calls it again. A left click opens the
''' record's target and then asks the main form to close its indexes. A right click opens a
''' file-operation menu whose choice goes through shared request globals to Friend_File_Access_Form.
''' </summary>
Public Class Friend_Index_019_Form
    Dim pvIndex_Entry As Integer
    Dim pvIndex_Mode As Char
    Dim pvSetUP_Font1 As Font
    Dim pvSetUP_Font2 As Font

    ''' <summary>
    ''' Load works from the same globals as Friend_Index_019_Control, so they must be set before the
    ''' form is first shown. The record's Mode is written back so other code can read whether this
    ''' tab is open or collapsed.
    ''' </summary>
    Private Sub Friend_Index_019_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_019_Entry
        pvIndex_Mode = dtIndex_Form_019_Mode

        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        ' Bounds come straight from the record, so the tab sits where the record says without any
        ' layout of its own.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        Text = "Friend_of_Filer_Index_019(" & dtProgram_Process_ID & ")"
        ' Must run after pvIndex_Entry is set, because it reads the record for caption, colours
        ' and icon.
        Call Friend_Image_SetUP()

        Select Case pvIndex_Mode
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "C"
                ' Only the window is narrowed, to 24 pixels. The record keeps its full Width, so
                ' any later Friend_Index_019_Control call widens the tab again.
                Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
        End Select

    End Sub

    ''' <summary>
    ''' Entry point for other forms to drive an already-created tab. Bounds are reapplied from the
    ''' record before every mode, so a moved or resized record takes effect here. Unmatched modes,
    ''' and "Q", only reapply the bounds.
    ''' </summary>
    Public Sub Friend_Index_019_Control()
        pvIndex_Entry = dtIndex_Form_019_Entry
        pvIndex_Mode = dtIndex_Form_019_Mode

        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        Select Case pvIndex_Mode
            Case "O"               'インデックススライドOPEN
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"               'インデックス選択状態
                ' Only the main button's colours change. A later "R" or a click that calls
                ' Friend_Image_SetUP restores the status colours.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"               'リセット時
                Call Friend_Image_SetUP()
            Case "P"               'インデックス選択解除
                ' Goes through the same toggle as a user click, so the check flips from its
                ' current state.
                Friend_Index_Image_Button.PerformClick()
            Case "G"               'インデックス変更検出
                ' Opens the right-click menu from code, with no mouse event needed.
                Call Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"               'インデックス移入(子)スライドOPEN
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                ' PerformClick runs Friend_Index_Button_Click_Proc_Menu, so the record's target is
                ' opened just as if the user had clicked.
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Close comes before Dispose, and nothing after it may touch the controls.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the whole look of the tab from the record in three steps: fonts, caption text, then
    ''' colours and icon. If the record's Status is not "A", "D" or "H", it stops after the caption
    ''' step. The button then keeps its earlier colours, image and, as the text is never assigned,
    ''' its earlier text.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim svButton_Font As Font
        Dim svImage_Font As Font

        ' The current fonts are read first so the new ones keep the same family. Only the size and
        ' style change.
        svButton_Font = Friend_Index_Button.Font
        svImage_Font = Friend_Index_Image_Button.Font

        'フォント補正(文字幅補正)
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(svButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(svButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(svButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(svButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select

        Friend_Index_Image_Button.Font = New Font(svImage_Font.FontFamily, 7.25)

        ' Fonts created by the previous run are released once the buttons hold the new ones.
        If pvSetUP_Font1 IsNot Nothing AndAlso pvSetUP_Font1 IsNot Friend_Index_Button.Font Then pvSetUP_Font1.Dispose()
        If pvSetUP_Font2 IsNot Nothing AndAlso pvSetUP_Font2 IsNot Friend_Index_Image_Button.Font Then pvSetUP_Font2.Dispose()
        pvSetUP_Font1 = Friend_Index_Button.Font
        pvSetUP_Font2 = Friend_Index_Image_Button.Font

        'インデックスタイトル表示設定
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                ' The caption is built line by line with vbCrLf. For example, Index_Type "M" with
                ' Comment_Line "Y" and Fuka_Line "N" yields Button_01, Button_02 and Button_03 on
                ' three lines. "S" never adds Button_03. An unknown Index_Type leaves the text as
                ' it was but still goes on to colours.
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
                    Case "M"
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
                    Case "L"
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
            Case Else
                Exit Sub
        End Select
        'インデックスタイトルBack、Fontカラー設定
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                ' Color_Mode "N" uses the shared option colours for the record's ID kind. "S" uses
                ' colours stored in the record itself. Any other value leaves the button colours
                ' untouched.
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
                        ' Color.FromArgb throws if any stored component is outside 0 to 255, so
                        ' the record's colour fields must stay within that range.
                        Friend_Index_Button.BackColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                            dtIndex(pvIndex_Entry - 1).Colro_B_R_No, dtIndex(pvIndex_Entry - 1).Colro_B_G_No, dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                        Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                            dtIndex(pvIndex_Entry - 1).Colro_F_R_No, dtIndex(pvIndex_Entry - 1).Colro_F_G_No, dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                    Case Else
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

        'インデックス画像設定
        Dim svImageNum As Integer
        ' Image_Number is 1-based, like the other table entries, so a value of 1 selects element 0
        ' of the chosen icon table.
        svImageNum = dtIndex(pvIndex_Entry - 1).Image_Number

        ' Precedence is checked first, then deleted status, then the record's own icon. A checked
        ' record always shows image list entry 9 even when it is deleted. A deleted record shows
        ' entry 7 regardless of its Image_ID.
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
                                Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIcon_ABC(svImageNum - 1).Image
                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIcon_Folder(svImageNum - 1).Image
                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtImage(svImageNum - 1).Image
                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtParg_Icon(svImageNum - 1).Image
                            ' An unknown Image_ID clears the icon, so a stale image from a
                            ' previous record does not linger.
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opening is allowed only for Status "A" or "H", and the ID decides how. Every path except the
    ''' folder case falls through to the close request at the end. That includes the deleted-record
    ''' message and any other status.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID
                    Case "F"
                        ' The folder is handed to the main filer by filling the drop globals and
                        ' calling its drag-and-drop routine, as if the path had been dropped
                        ' there. Entry 1 and mode "P" follow what that routine expects.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        ' Leaving here skips Friend_Public_Sub_Index_Close_Reqest, so opening a
                        ' folder does not ask the main form to close its indexes.
                        Exit Sub
                    Case "L"

                        Try
                            ' The path is started through the shell. History is recorded only if
                            ' the start did not throw, because both lines are inside the Try.
                            System.Diagnostics.Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' The short message form is driven entirely by these globals: position
                            ' relative to this tab, width, then the text. They must all be set
                            ' before Friend_Short_Msg_Control is called.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Image_ID "P" means the record's Image_Number also selects the
                                ' program to run. For example, a number of 3 launches
                                ' dtParg_Icon(2).Path with the record's path as its argument.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    ' The file path is wrapped in double quotes so that a path
                                    ' containing spaces reaches the program as a single argument.
                                    System.Diagnostics.Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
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
                                    ' Without a registered program, the path is handed to
                                    ' Explorer, which opens it with its default handler.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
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
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached after every open attempt except the folder case, whether it succeeded or failed.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' Any value other than "C", including a blank, is treated as unchecked, so the first click
        ' always sets "C".
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                dtIndex(pvIndex_Entry - 1).Check = " "
            Case Else
                dtIndex(pvIndex_Entry - 1).Check = "C"
        End Select
        '選択されたので、対象のFlOLDERチェックマーク切り替えMASTERに設定
        Dim svEntry As Integer
        ' Folder_Entry is the 1-based link from this index record to its row in dtFolder_Data_Dmy.
        ' Copying the check there keeps the folder list and the tab in agreement.
        svEntry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(svEntry - 1).Check = dtIndex(pvIndex_Entry - 1).Check

        ' Redraws so the checked image replaces the record's icon, or the icon comes back when the
        ' check is removed.
        Friend_Image_SetUP()

    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' A right click on the icon is handed to the main form's routine, not to this tab's
            ' own menu.
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub

    ''' <summary>
    ''' Builds a menu that depends on the kind of row linked through Folder_Entry, which is read
    ''' from dtFolder_Data_Dmy and not from dtIndex. It shows the menu modally, turns the choice
    ''' into a request string and then carries that request out. A kind other than "P" or "F" shows
    ''' nothing, and the empty request matches no case below.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim pi As New System.Diagnostics.ProcessStartInfo

        ' Cleared first so that a request left over from an earlier menu cannot run again if no
        ' new choice is made.
        dtFile_Call_Reqest = ""

        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID
            Case "P"
                ' This call fills drCooperation_Entry. When it is above zero, the item count is 8
                ' and the paste item is included; otherwise the count is 7.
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
                Friend_Left_Menu_Form.ShowDialog()

                ' Set before reading the choice so that cancel or the close item, 0 or 1, leaves a
                ' value that matches none of the actions below.
                dtFile_Call_Reqest = "Skip"
                ' dtLeft_Form_Select counts menu items from 1. Item 1 is the close item, so choice
                ' 2 maps to the second string, and so on up to 8 for Paste.
                Select Case dtLeft_Form_Select
                    Case 0, 1   'CANCELL,未選択
                    Case 2  'NEW Filer();
                        dtFile_Call_Reqest = "New Filer"
                    Case 3  'Goto Filer();
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4  'Delete();
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5  'Copy();
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6  'ReName();
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7  'Cut();
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8  'Paste()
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
                Friend_Left_Menu_Form.ShowDialog()
                ' The file menu has no new-filer or Explorer items, so the same numbers map to
                ' different actions here. For example, 2 means Delete here, while it opens a new
                ' filer in the folder menu.
                Select Case dtLeft_Form_Select
                    Case 2  'Delete();
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3  'Copy();
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4  'ReName();
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5  'Cut();
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case Else   'CANCELL,未選択
                End Select
        End Select

        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' The folder path is saved through the registry before the new process starts. The
                ' arguments "2 REG" are passed to the new program instance.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()
                ' The program is started again from dcProgram_Home_Dir, so a second filer window
                ' runs as a separate process.
                pi.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pi.Arguments = "2 REG"
                Try
                    System.Diagnostics.Process.Start(pi)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Goto Filer"
                Try
                    ' Explorer is given the index record's own Path, not the folder row's Path
                    ' used by the new-filer case.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                ' Rename needs a new name before the file form runs. The rename dialog is placed
                ' over this tab's rectangle, and an empty name ends the whole request without
                ' calling the file form.
                If dtFile_Call_Reqest = "ReName" Then
                    dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                    dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                    dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                    dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                    Friend_Menu_ReName_Form.ShowDialog()
                    If dtFile_ReName_File_Name = "" Then
                        dtFile_Call_Reqest = "SKIP"
                        Exit Sub
                    End If
                End If
                If dtFile_Call_Reqest = "Paste" Then
                    ' Only Paste needs a target directory, and it is the linked folder row's path.
                    dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End If
                Friend_File_Access_Form.ShowDialog()
                ' The success message appears only when the file form reports status "N". It
                ' reuses the label chosen with the menu item.
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy and Cut only place items for a later paste, so the listing is not refreshed
                ' for them. Delete, rename and paste change the folder, so the main filer reloads
                ' dtFolder_Call_Path through the same drag-and-drop entry the left click uses.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        'マスタの更新
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select

        End Select
    End Sub

End Class
