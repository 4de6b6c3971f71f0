''' <summary>
''' Shows one index tab whose position, size, text, colours and icon come from the shared dtIndex
''' record chosen by dtIndex_Form_029_Entry and from button texts in dtButton_Index slot 29. Other
''' code drives it by setting dtIndex_Form_029_Mode and then calling Friend_Index_029_Control, which
''' re-reads the stored geometry and then opens, collapses to width 24, recolours, redraws, clicks
''' or closes the form. Behaviour splits on dtIndex_Form_Proc_Mode. In Menu a click launches the
''' entry's target and then collapses the tab and sends a close request to Friend_Menu_Form; in
''' Mente a click toggles the Check mark, a right-click opens the update dialog, and a file or
''' folder drop rebuilds the record after a 500 ms timer. Friend_Image_SetUP does all rendering and
''' is called again after each change to the record.
''' </summary>
Public Class Friend_Index_029_Form
    ''' <summary>
    ''' Fixed 1-based slot of this form in dtButton_Index; the index used is always this value minus
    ''' 1, so 29 reads dtButton_Index(28).
    ''' </summary>
    Dim ptButton_Entry As Short = 29
    ''' <summary>
    ''' Button text record used to build the index caption. It is taken from dtButton_Index at load
    ''' and replaced with dtButton_Edit after an accepted update dialog.
    ''' </summary>
    Dim ptButton_Index As Dummy_Button

    'フォームロードイベント（初期処理）
    Private Sub Friend_Index_029_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' All dtIndex accesses subtract 1 because the entry number is 1-based and the array is
        ' 0-based: an entry of 5 reads dtIndex(4).
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The form takes its initial bounds from the stored record. The width may be overridden to
        ' 24 below when the tab starts collapsed.
        Me.Top = dtIndex(dtIndex_Form_029_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_029_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_029_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_029_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_029_Proc"

        ' Must be set before Friend_Image_SetUP, which reads Button_01 to Button_04 from it to
        ' build the caption.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        ' Renders text, colours and icon first, so the mode handling below only adjusts width,
        ' drop permission and the stored Mode.
        Call Friend_Image_SetUP()

        ' At load only "O" and "C" are acted on; any other value of dtIndex_Form_029_Mode leaves
        ' the stored width and Mode as they are.
        Select Case dtIndex_Form_029_Mode
            Case "O"
                Select Case dtIndex(dtIndex_Form_029_Entry - 1).Status
                    ' Statuses "N" and "Z" use the dtIndex_Not_Use text in Friend_Image_SetUP;
                    ' their open or collapsed state follows the process mode and option 49.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                ' Value 0 keeps the tab open and 1 starts it collapsed at width
                                ' 24; any other value sets neither width nor Mode.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_029_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_029_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente, drops are accepted only on status "N"; status "Z"
                                ' refuses them.
                                If dtIndex(dtIndex_Form_029_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_029_Entry - 1).Mode = "O"
                        End Select
                    ' Statuses other than "N" and "Z" always load open, whatever the process mode.
                    Case Else
                        dtIndex(dtIndex_Form_029_Entry - 1).Mode = "O"
                End Select
            Case "C"
                ' Width 24 is the collapsed size used throughout the form, and Mode "C" records
                ' that state. MouseEnter and the image button widen the tab back to the stored
                ' Width.
                Me.Width = 24
                dtIndex(dtIndex_Form_029_Entry - 1).Mode = "C"
        End Select

    End Sub
    'インデックス制御モジュール
    Public Sub Friend_Index_029_Control()
        ' Geometry is reset from the record on every call, so a caller can move or resize the tab
        ' by editing dtIndex before setting the mode and calling.
        Me.Top = dtIndex(dtIndex_Form_029_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_029_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_029_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_029_Entry - 1).Height

        ' Callers select the action by writing dtIndex_Form_029_Mode before this call. "P" and "Q"
        ' are accepted but change nothing beyond the geometry reset above.
        Select Case dtIndex_Form_029_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_029_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_029_Entry - 1).Status
                    Case "N", "Z"
                        ' Here AllowDrop is set only for Status "N" in Mente mode, before the
                        ' process mode is checked.
                        If dtIndex(dtIndex_Form_029_Entry - 1).Status = "N" And dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        ' This repeats the load-time open or collapse rule, so a refresh in Menu
                        ' with option 49 set to 1 collapses a "N" or "Z" entry again.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_029_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_029_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_029_Entry - 1).Mode = "O"
                        End Select

                    Case Else
                        dtIndex(dtIndex_Form_029_Entry - 1).Mode = "O"
                End Select
            ' "S" only recolours the index button with the selection colours; the next "R" or
            ' other call to Friend_Image_SetUP restores the status colours.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                ' "R" redraws caption, colours and icon from the current record. Use it after
                ' dtIndex has been changed elsewhere.
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_029_Entry - 1).Mode = "C"
            Case "E"
                ' Mode is set to "O" before the simulated click. In Menu the click handler ends by
                ' collapsing the tab and setting Mode back to "C".
                dtIndex(dtIndex_Form_029_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Mode "T" is written to the shared record before Close and Dispose, so code that
                ' reads dtIndex afterwards can see that this form is gone.
                dtIndex(dtIndex_Form_029_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            Case "P"
            Case "Q"
        End Select
    End Sub
    'インデックスイメージ変更処理
    Private Sub Friend_Image_SetUP()
        Dim ptColor_Entry As Integer
        ' The current fonts are captured so they can be disposed once new Font objects have
        ' replaced them.
        Dim ptFont_Button As Font = Friend_Index_Button.Font
        Dim ptFont_Image_Button As Font = Friend_Index_Image_Button.Font

        'インデックスボタンテキストサイズ変更処理SET
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptFont_Button.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptFont_Button.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptFont_Button.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptFont_Button.FontFamily, 9, FontStyle.Bold)
        End Select
        'インデックスイメージテキストサイズ変更処理SET
        Friend_Index_Image_Button.Font = New Font(ptFont_Image_Button.FontFamily, 5.25)
        ' Each assignment above creates a new Font, so the captured originals no longer belong to
        ' a control and are disposed here. The reference check skips disposal if the same object
        ' is still attached.
        If ptFont_Button IsNot Friend_Index_Button.Font Then ptFont_Button.Dispose()
        If ptFont_Image_Button IsNot Friend_Index_Image_Button.Font Then ptFont_Image_Button.Dispose()
        'インデックステキスト問いあわせ
        Select Case dtIndex(dtIndex_Form_029_Entry - 1).Status
            Case "A", "D", "H"
                ' Every Index_Type starts with Button_01 and Button_02 on separate CRLF-joined
                ' lines. "M" adds at most one third line: Button_04 when Fuka_Line is "Y",
                ' otherwise Button_03 when Comment_Line is "Y".
                Select Case dtIndex(dtIndex_Form_029_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & Chr(13) & Chr(10) & ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & Chr(13) & Chr(10) & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_029_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_029_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_04
                        End Select
                    ' For "L" and "X" both extras can appear, Button_04 first and then Button_03,
                    ' which gives up to four lines. An unknown Index_Type leaves the previous
                    ' caption.
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & Chr(13) & Chr(10) & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_029_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_029_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & Chr(13) & Chr(10) & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_029_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_029_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_03
                        End Select
                End Select
                Select Case dtIndex(dtIndex_Form_029_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" colours by ID group: "F"/"W", "C"/"L"/"U", or any other
                        ' ID. "S" uses custom palette entries. Any other Color_Mode keeps the
                        ' current colours.
                        Select Case dtIndex(dtIndex_Form_029_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_029_Entry - 1).ID
                                    Case "F", "W"
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "C", "L", "U"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                ' Color_B_No and Color_F_No are 1-based indexes into
                                ' dtIndex_Color, and 0 keeps the current colour. A Color_B_No of 3
                                ' builds the back colour from the A, R, G and B values of
                                ' dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_029_Entry - 1).Color_B_No > 0 Then
                                    ptColor_Entry = dtIndex(dtIndex_Form_029_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor_Entry - 1).Color_A_No, dtIndex_Color(ptColor_Entry - 1).Color_R_No, dtIndex_Color(ptColor_Entry - 1).Color_G_No, dtIndex_Color(ptColor_Entry - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_029_Entry - 1).Color_F_No > 0 Then
                                    ptColor_Entry = dtIndex(dtIndex_Form_029_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor_Entry - 1).Color_A_No, dtIndex_Color(ptColor_Entry - 1).Color_R_No, dtIndex_Color(ptColor_Entry - 1).Color_G_No, dtIndex_Color(ptColor_Entry - 1).Color_B_No)
                                End If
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
                Select Case dtIndex(dtIndex_Form_029_Entry - 1).Image_Number
                    Case Else
                        ' ptColor_Entry is reused here to hold Image_Number as a 1-based index
                        ' into whichever icon table Image_ID selects below.
                        ptColor_Entry = dtIndex(dtIndex_Form_029_Entry - 1).Image_Number
                End Select
                ' A Check of "C" shows ImageList image 9 whatever the status. When not checked,
                ' status "D" shows image 7; otherwise the icon comes from Image_ID.
                Select Case dtIndex(dtIndex_Form_029_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_029_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_029_Entry - 1).Image_ID
                                    Case "A"
                                        ' Image_Number must be at least 1 when Image_ID is "A",
                                        ' "F", "I" or "P", because it is used minus 1 as an array
                                        ' index. Other Image_ID values clear the icon.
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptColor_Entry - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptColor_Entry - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptColor_Entry - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptColor_Entry - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case "N"
                ' Status "N" takes text, colours, icon and alignment entirely from the shared
                ' dtIndex_Not_Use settings.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_029_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        ' The unused-entry icon is shown only when Index_Icon_Mode is "S";
                        ' otherwise the image button is cleared.
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select

                ' Index_Text_Mode "C" centres the caption and any other value left-aligns it. This
                ' is set only for "N" and "Z", so other statuses keep the last alignment.
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
            Case "Z"
                ' Status "Z" uses the unused-entry text and icon rules but the delete colours, so
                ' it looks like an empty slot marked as deleted.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                Select Case dtIndex(dtIndex_Form_029_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select

                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
        End Select
        ' The image button background marks the anchor: "A" is gray and every other value is
        ' black. It is applied for every status.
        If dtIndex(dtIndex_Form_029_Entry - 1).Anchor = "A" Then
            Friend_Index_Image_Button.BackColor = Color.Gray
        Else
            Friend_Index_Image_Button.BackColor = Color.Black
        End If
        Friend_Index_Image_Button.Text = ""
    End Sub
    'インデックスボタンマウス移動イベント処理
    Private Sub Friend_Index_029_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        ' Only Menu mode reacts to hover: the tab, its index button and its image button all widen
        ' the form to the stored Width and mark it open. Entries with status "N" or "Z" never
        ' expand on hover.
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_029_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_029_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_029_Entry - 1).Width
                    dtIndex(dtIndex_Form_029_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
    End Sub
    'インデックスボタン押下イベント処理
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        ' The button stays disabled while the Menu launch or the Mente toggle runs, then it is
        ' enabled again whatever branch was taken.
        Friend_Index_Button.Enabled = False

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select

        Friend_Index_Button.Enabled = True

    End Sub
    'インデックスボタン押下イベント処理（MENUプロセス）
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' The start info is used only for the Friend_of_Filer launch and for "D" entries whose
        ' Image_ID is "P". The other branches pass a file name directly to Process.Start.
        Dim ptProcess As New System.Diagnostics.ProcessStartInfo

        ' Statuses "A" and "H" launch the target, "D" and "N"/"Z" only show a warning, and any
        ' other status does nothing. In every case the tab is then collapsed.
        Select Case dtIndex(dtIndex_Form_029_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_029_Entry - 1).ID
                    Case "F", "W"
                        ' Option 29 set to 0 opens folders with Friend_of_Filer.exe from the
                        ' program home directory; any other value opens them with Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                ' The folder path is stored in dtOption_Folder_01 and the save
                                ' routine runs before the process starts.
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_029_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                ptProcess.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ptProcess.Arguments = "1 REG"
                                Try
                                    Process.Start(ptProcess)

                                    ' The history is updated only after Process.Start returns. A
                                    ' failed start goes to Catch, so no history entry is added.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_029_Entry - 1).Path

                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    ' The warning is placed level with the tab and just to its
                                    ' right: with Left 100 and Width 200 it appears at x 300.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_029_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_029_Entry - 1).Path

                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case "C"
                        Try
                            Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & Chr(13) & Chr(10) & "コントロールパネルにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "L", "U"
                        Try
                            ' Entries with ID "L" or "U" pass the stored path straight to
                            ' Process.Start, unlike folders, which go through Explorer or
                            ' Friend_of_Filer.
                            Process.Start(dtIndex(dtIndex_Form_029_Entry - 1).Path)

                            dtHistory_Add_Path = dtIndex(dtIndex_Form_029_Entry - 1).Path

                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For ID "D", an Image_ID of "P" opens the path with the program whose path is
                    ' stored in dtParg_Icon at the entry's Image_Number. Any other Image_ID opens
                    ' the path through Explorer.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_029_Entry - 1).Image_ID
                            Case "P"
                                ' Image_Number is also published in the shared dtParg_Icon_Entry
                                ' before it is used, minus 1, as the index.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_029_Entry - 1).Image_Number

                                ptProcess.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ' The path is wrapped in double quotes so that a path with spaces
                                ' reaches the program as a single argument.
                                ptProcess.Arguments = """" & dtIndex(dtIndex_Form_029_Entry - 1).Path & """"

                                Try
                                    Process.Start(ptProcess)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_029_Entry - 1).Path

                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_029_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_029_Entry - 1).Path

                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception

                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & Chr(13) & Chr(10) & "未登録のエントリです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        ' Every Menu click ends collapsed with Mode "C", including failed launches and
        ' warning-only branches. The close request to Friend_Menu_Form runs last.
        Me.Width = 24
        dtIndex(dtIndex_Form_029_Entry - 1).Mode = "C"

        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub
    'インデックスボタン押下イベント処理（MENTEプロセス）
    Private Sub Friend_Index_Button_Click_Proc_Mente()

        ' Check toggles between "C" and a single space; any value other than "C" becomes "C". The
        ' redraw then shows or removes the check image.
        If dtIndex(dtIndex_Form_029_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_029_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_029_Entry - 1).Check = "C"
        End If

        Call Friend_Image_SetUP()

    End Sub
    '■Button_Click
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                ' In Menu mode the image button toggles the tab between the stored Width with Mode
                ' "O" and width 24 with Mode "C". Mente mode ignores it.
                If dtIndex(dtIndex_Form_029_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_029_Entry - 1).Width
                    dtIndex(dtIndex_Form_029_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_029_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select

    End Sub
    '■MouseDown_イベント
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        ' Only the right button is handled. Left clicks reach the Click handler instead.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_029_Entry - 1).Status
                        ' In Menu, right-clicking an entry with status "N" or "Z" does nothing;
                        ' other statuses open the property window.
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If

    End Sub
    '■Index_MouseDown_UP_Menu_Proc
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        ' Status "N" and "Z" entries cannot be edited; a warning appears beside the tab instead.
        If dtIndex(dtIndex_Form_029_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_029_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & Chr(13) & Chr(10) & "未使用のインデックスはメンテナンスできません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            'インデックスメンテナンスへ引き受け情報をセット
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width

            dtIndex_Update = dtIndex(dtIndex_Form_029_Entry - 1)
            dtButton_Edit = ptButton_Index

            ' The dialog is modal, so the return code below is read only after it has closed. It
            ' is disposed straight away, so each call gets a new instance.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()

            ' The dialog's copies are written back only when dtUpdate_Form_Return is "N"; any
            ' other value discards them. The close request to Folder_Mente_Form is sent only after
            ' such a write-back.
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_029_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub
    '■Index_MouseDown_UP_plops_Proc
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()

        ' The record is published through dtIndex_Property, and the property window is shown
        ' modeless, so this handler returns at once.
        dtIndex_Property = dtIndex(dtIndex_Form_029_Entry - 1)

        Friend_Property_Messge_Form.Show()

    End Sub
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter

        ' Only file-drop data gets the Copy effect; for other data the effect is left unchanged
        ' here.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        '定義情報
        Friend_Drop_Timer_029.Stop()
        Friend_Drop_Timer_029.Enabled = False

        ' Status "N" and a count of 0 are the starting state; "O" marks that more than one usable
        ' item was dropped.
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim ptDropFiles() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each MyFile As String In ptDropFiles
                ' Directories are stored as mode "P" and files as mode "F". Names that are neither
                ' are skipped and not counted.
                If System.IO.Directory.Exists(MyFile) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = MyFile
                ElseIf System.IO.File.Exists(MyFile) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = MyFile
                End If
                ' Collection stops at the second usable item. Dropping a folder, a file and
                ' another file stores two entries and sets status "O".
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If

        ' The work is deferred to a 500 ms one-shot timer, so index creation runs after this drop
        ' handler has returned.
        Friend_Drop_Timer_029.Interval = 500
        Friend_Drop_Timer_029.Enabled = True

    End Sub
    '【Drop_Timer Tick_Proc】
    Private Sub Friend_Drop_Timer_029_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_029.Tick

        ' The timer is stopped first so the work below runs once per drop.
        Friend_Drop_Timer_029.Stop()
        Friend_Drop_Timer_029.Enabled = False

        If dtDrop_Index_Use_Entry > 0 Then
            Dim ptEntry As Short

            ' The count is forced to 1, so only the first dropped item becomes an index even when
            ' two were collected.
            dtDrop_Index_Use_Entry = 1

            Call Friend_Module_Master_Index_Height_Size_Make()

            ptEntry = dtDrop_Index_Use_Entry
            dtDrop_Index_Entry = 1
            While dtDrop_Index_Entry <= ptEntry

                ' Only the path is copied into dtIndex_Drop. The record goes to the two module
                ' routines through dtIndex_Param, and the value left in dtIndex_Param afterwards
                ' is read back.
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path

                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)

                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()

                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param

                dtDrop_Index_Entry += 1
            End While

            ' The whole record is replaced by the new one; Anchor "A" is kept, and any other
            ' anchor value is set to "N".
            Select Case dtIndex(dtIndex_Form_029_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_029_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_029_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_029_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_029_Entry - 1).Anchor = "N"
            End Select
            ' After the replacement, a close request is sent to Folder_Mente_Form, as after an
            ' accepted update dialog.
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            dtShort_Msg_Top = Me.Top
            ' With nothing usable dropped, the warning appears 36 pixels to the right of the tab's
            ' left edge, not beside its current width.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If

    End Sub

End Class
