''' <summary>
''' Shows one entry of the shared dtIndex table as a small window with a text button and an image
''' button, placed and sized from that entry's stored geometry. The entry number and the action come
''' from the globals dtIndex_Form_025_Entry and dtIndex_Form_025_Mode. Load reads both, and so does
''' every Friend_Index_025_Control call, so callers must set them first. Friend_Image_SetUP redraws
''' fonts, label, colours and icon from the entry. Clicks open the entry's path, toggle its check
''' mark, or pop a file-operation menu whose result is passed through shared dt* request fields to
''' other forms and to the main filer form.
''' </summary>
Public Class Friend_Index_025_Form
    ''' <summary>
    ''' 1-based entry number into dtIndex; every access subtracts one, so entry 3 reads dtIndex(2).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode code last taken from dtIndex_Form_025_Mode; Load acts on C and O,
    ''' Friend_Index_025_Control on O, S, R, P, G, E, T and Q.
    ''' </summary>
    Private pvIndex_Mode As Char
    '-------------------------------------------------------------------------------------------------
    ' Form Load
    ' 画面イメージの制御
    ' 
    '-------------------------------------------------------------------------------------------------
    Private Sub Friend_Index_025_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Entry and mode are copied from shared globals at load time; Friend_Index_025_Control
        ' re-reads them later, so the same form can be pointed at another entry.
        pvIndex_Entry = dtIndex_Form_025_Entry
        pvIndex_Mode = dtIndex_Form_025_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Geometry comes straight from the stored entry, so the window appears where that index
        ' was laid out.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Friend_of_Filer_Index_025(" & dtProgram_Process_ID & ")"
        ' Drawing happens after geometry is set and before the mode check, so a collapsed window
        ' still gets its label and icon.
        Call Friend_Image_SetUP()
        Select Case pvIndex_Mode
            ' C collapses the window to a 24-pixel strip and records that state in the entry's
            ' Mode; O keeps the stored width and records the open state; any other code leaves
            ' Mode untouched on load.
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Index. Form Control
    ' 画面イメージの制御
    ' 
    '-------------------------------------------------------------------------------------------------
    Public Sub Friend_Index_025_Control()
        ' Same globals as Load, so the caller sets dtIndex_Form_025_Entry and
        ' dtIndex_Form_025_Mode before each call; geometry is restored from the entry first and
        ' the mode then adjusts it.
        pvIndex_Entry = dtIndex_Form_025_Entry
        pvIndex_Mode = dtIndex_Form_025_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' ＩＮＤＥＸ モードの選択
        Select Case pvIndex_Mode
            ' O reopens a collapsed window: the width was already reset from the entry above, and
            ' Mode goes back to O.
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' S only recolours the text button with the selection colours; mode R, through
            ' Friend_Image_SetUP, puts the status colours back.
            Case "S"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                ' R redraws from the entry, picking up changed text, colours, fonts or check
                ' state.
                Call Friend_Image_SetUP()
            Case "P"
                ' P simulates a click on the image button, which toggles the check mark.
                Me.Friend_Index_Image_Button.PerformClick()
            Case "G"
                ' G opens the same menu as a real right click on the text button.
                Me.Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' E marks the entry open, then runs the same open action as a left click on the
                ' label.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            Case "T"
                ' T closes and disposes the form; the disposed instance cannot be shown again.
                Me.Close()
                Me.Dispose()
            ' Q is accepted with no action, like any unlisted code.
            Case "Q"
        End Select
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Image (SetUP)
    ' インデックス画面イメージの制御
    ' 
    '-------------------------------------------------------------------------------------------------
    Private Sub Friend_Image_SetUP()
        ' ID 
        Dim pvImage_No As Integer
        ' Holds the font being replaced so it can be disposed once the new one is assigned.
        Dim Wf_Font_Data As Font

        ' 選択されたフォントを設定
        Wf_Font_Data = Friend_Index_Button.Font
        ' Size option 0, 1 and 2 give 9, 9.5 and 10 point bold; any other value, e.g. 7, is reset
        ' to 0 in the shared option and drawn at 9 point.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(Wf_Font_Data.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(Wf_Font_Data.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(Wf_Font_Data.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(Wf_Font_Data.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The old font is disposed only when it is neither the form's own font nor the one just
        ' assigned, so a font still inherited from the form stays alive.
        If Wf_Font_Data IsNot Me.Font AndAlso Wf_Font_Data IsNot Friend_Index_Button.Font Then Wf_Font_Data.Dispose()
        ' 選択されたフォントを設定
        Wf_Font_Data = Friend_Index_Image_Button.Font
        Select Case dtOption_Select_25
            ' 今はとりあえずフオントを違えない
            Case Else
                ' The image button always gets 7.25 point in its current family, whatever the size
                ' option.
                Friend_Index_Image_Button.Font = New Font(Wf_Font_Data.FontFamily, 7.25)
        End Select
        If Wf_Font_Data IsNot Me.Font AndAlso Wf_Font_Data IsNot Friend_Index_Image_Button.Font Then Wf_Font_Data.Dispose()
        '
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"
                ' Index_Type sets the line count: F uses Button_01 alone; S adds Button_02 and
                ' then Button_04; M and L add Button_02, Button_03 and Button_04. Example: M with
                ' Comment_Line Y and Fuka_Line N gives three lines, Button_01, Button_02 and
                ' Button_03; an unlisted type keeps the previous text.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        ' Only Y appends the extra line; N and any other value add nothing, and
                        ' the same holds for Comment_Line below.
                        If dtIndex(pvIndex_Entry - 1).Fuka_Line = "N" Then
                        ElseIf dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End If
                    Case "M"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        If dtIndex(pvIndex_Entry - 1).Comment_Line = "N" Then
                        ElseIf dtIndex(pvIndex_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End If
                        If dtIndex(pvIndex_Entry - 1).Fuka_Line = "N" Then
                        ElseIf dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End If
                    ' L is built exactly like M.
                    Case "L"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        If dtIndex(pvIndex_Entry - 1).Comment_Line = "N" Then
                        ElseIf dtIndex(pvIndex_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End If
                        If dtIndex(pvIndex_Entry - 1).Fuka_Line = "N" Then
                        ElseIf dtIndex(pvIndex_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End If
                End Select
            Case Else
                Exit Sub
        End Select
        ' COLOR SET (フアィルとフオルダは環境変数から読み込む)
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A"
                ' Color_Mode N takes theme colours by ID: F folder colours, L shortcut colours,
                ' anything else file colours; a Color_Mode other than N or S keeps the current
                ' colours.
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
                        ' S builds custom colours from the entry's stored alpha, red, green and
                        ' blue numbers; Color.FromArgb throws if any of them is outside 0 to 255.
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
        ' Image_Number is 1-based into whichever icon table Image_ID selects.
        pvImage_No = dtIndex(pvIndex_Entry - 1).Image_Number
        ' A checked entry shows image list slot 9 and a deleted one slot 7, in place of its own
        ' icon; when both apply, the check wins.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
        ElseIf dtIndex(pvIndex_Entry - 1).Status = "D" Then
            Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
        Else
            Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                Case "A"
                    Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_No - 1).Image
                Case "F"
                    Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(pvImage_No - 1).Image
                Case "I"
                    Friend_Index_Image_Button.BackgroundImage = dtImage(pvImage_No - 1).Image
                Case "P"
                    Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(pvImage_No - 1).Image
                Case Else
                    Friend_Index_Image_Button.BackgroundImage = Nothing
            End Select
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Button (Index)
    ' インデックスクリック処理
    ' 処理の分岐
    '-------------------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' A left click on the label opens the entry through the menu routine.
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub
    ' 
    '-------------------------------------------------------------------------------------------------
    ' Button (Menu)
    ' インデックスクリック処理
    ' 
    '-------------------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' Only statuses A and H open anything; D shows a deleted notice, and any other status goes
        ' straight to the close request.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                ' ID F passes the path to the main form's drag-drop routine through the
                ' dtDrop_Index_* fields (status N, mode P, entry 1) and records it in history. It
                ' exits early, so in this case no close request is sent.
                Select Case dtIndex(pvIndex_Entry - 1).ID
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
                            ' ID L starts the stored path directly; history is added only when
                            ' Process.Start does not throw.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' On failure a short warning is placed beside this window through the
                            ' dtShort_* fields and shown by Friend_Short_Msg_Form.
                            dtShort_Mag_Top = Me.Top()
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' ID D with Image_ID P passes the path, wrapped in quotes so spaces
                        ' survive, to the program recorded in dtParg_Icon for this Image_Number;
                        ' any other Image_ID starts Explorer on the path.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' The chosen program slot is also left in the shared
                                ' dtParg_Icon_Entry.
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path, """" & dtIndex(pvIndex_Entry - 1).Path & """")
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top()
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top()
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry is not opened; only a warning is shown.
            Case "D"
                dtShort_Mag_Top = Me.Top()
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case Else
        End Select
        ' Every case except ID F ends here with the main form's index close request, failed starts
        ' included.
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Image_Button (Index) 
    ' インデックス(イメージボタン)
    ' 
    '-------------------------------------------------------------------------------------------------
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim pvFolder_Entry As Integer
        ' Toggles the check between C and a blank and copies it to the dtFolder_Data_Dmy row named
        ' by the entry's 1-based Folder_Entry. It then redraws, so checked-image slot 9 appears or
        ' goes away.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        pvFolder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(pvFolder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' ImageButton (Index / Right Button)
    ' イメージボタンの右クリック
    ' リクエストスタックの表示
    '-------------------------------------------------------------------------------------------------
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only the right button reacts, and it runs the main form's
        ' Friend_Main_Public_Sub_Left_Button_Proc_Sub rather than a local menu.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Button (Index / Right Button)
    ' インデックスの右クリック
    ' リクエストスタックの表示
    '-------------------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' A right click opens this entry's file-operation menu; left clicks are handled by the
        ' Click event.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Builds a popup menu for the folder row behind this entry and reads the choice from
    ''' dtLeft_Form_Select after the modal Friend_Left_Menu_Form closes. The choice becomes a
    ''' request string that the second Select Case carries out. Each Case value lines up with the
    ''' menu array index plus one, so picking dtLeft_Form_Menu(3) gives 4.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim psiPlusStartInfo As New ProcessStartInfo()
        ' The request starts empty, so an ID other than F or P leads to no action.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' ID and file name come from dtFolder_Data_Dmy, not dtIndex; the file name is left in a
        ' shared field for later forms to read.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "F"
                ' ID F gets five entries; selections 0 and 1 set no request.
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
            Case "P"
                ' The cooperation registry read sets the menu length: with drCooperation_Entry
                ' above 0 all eight entries show, including paste; otherwise seven show and paste
                ' is not offered.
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
                ' Skip is the default, so closing the menu or picking 0 or 1 matches no action
                ' below.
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
        End Select

        ' Second stage: carries out the request set by either menu.
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' New Filer saves the folder row's path as dtOption_Folder_02 in the registry,
                ' then starts Friend_of_Filer.exe from the program home folder with arguments 2
                ' REG. The save therefore happens before the new process starts.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()

                psiPlusStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                psiPlusStartInfo.Arguments = "2 REG"
                Try
                    Process.Start(psiPlusStartInfo)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top()
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    ' Goto Filer opens Explorer on the index entry's Path, while New Filer used
                    ' the folder row's Path.
                    Process.Start("EXPLORER.EXE", dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top()
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W" & " ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            ' File operations run through the modal Friend_File_Access_Form, with the shared
            ' dtFile_Call_* fields set above already in place.
            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' Rename places its dialog over this index's stored geometry. An empty
                        ' dtFile_ReName_File_Name afterwards turns the request into SKIP and
                        ' returns before any file access.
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
                        ' Paste targets the folder row's path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                Friend_File_Access_Form.ShowDialog()
                ' Status N after the dialog shows a done message with the request's text.
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = Me.Top()
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy and Cut skip the follow-up; the other requests pass dtFolder_Call_Path to
                ' the main form's drag-drop routine, the same way an F click does.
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
