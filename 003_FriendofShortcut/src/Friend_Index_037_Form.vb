Public Class Friend_Index_037_Form
    ''' <summary>
    ''' 1-based slot of this form's button text in dtButton_Index, so Load reads dtButton_Index(36).
    ''' </summary>
    Private ptButton_Entry As Short = 37
    ''' <summary>
    ''' Button text lines Button_01 to Button_04 used to build the text button. It is handed to the
    ''' edit dialog as dtButton_Edit and replaced when an edit is accepted.
    ''' </summary>
    Private ptButton_Index As Dummy_Button
#Region "Friend_Index_Form_Constructore"
    ''' <summary>
    ''' Runs when the form loads. It applies the shared form colours and the stored bounds of its
    ''' 1-based index record, so entry 37 reads dtIndex(36). It then picks the starting width and
    ''' Mode from dtIndex_Form_037_Mode.
    ''' </summary>
    Private Sub Friend_Index_037_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(dtIndex_Form_037_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_037_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_037_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_037_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_037_Proc"
        ' ptButton_Index must be set before Friend_Image_SetUP runs, because the setup reads its
        ' Button_01 to Button_04 lines to build the text.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Call Friend_Image_SetUP()

        ' "C" starts collapsed at 24 pixels. "O" decides by the record's Status and the procedure
        ' mode. Any other value keeps the stored width and leaves the record's Mode untouched.
        Select Case dtIndex_Form_037_Mode
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_037_Entry - 1).Mode = "C"

            Case "O"
                Select Case dtIndex(dtIndex_Form_037_Entry - 1).Status
                    Case "N", "Z"
                        '#####################################################
                        '未使用の時の処理
                        '#####################################################
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode an unused entry never accepts drops.
                                ' dtOption_Select_49 then chooses between open at full width (0)
                                ' and collapsed (1); any other value changes neither the width nor
                                ' the Mode.
                                Friend_Index_Button.AllowDrop = False

                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_037_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_037_Entry - 1).Mode = "C"
                                    Case Else
                                End Select

                            Case "Mente"
                                ' Only an "N" entry in Mente mode takes drops, so a "Z" entry is
                                ' shown open but refuses files.
                                If dtIndex(dtIndex_Form_037_Entry - 1).Status = "N" Then
                                    '*** ボタンのドロップを有効にする。
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    '*** ボタンのドロップを無効にする。
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_037_Entry - 1).Mode = "O"
                            Case Else
                        End Select
                    ' Any status other than "N" or "Z" opens at the stored width in every
                    ' procedure mode.
                    Case Else
                        '#####################################################
                        '使用中の時の処理
                        '#####################################################
                        dtIndex(dtIndex_Form_037_Entry - 1).Mode = "O"
                End Select
            Case Else
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Public entry point that acts on the command letter in dtIndex_Form_037_Mode. The stored
    ''' bounds are reapplied first, so each command starts from the record's current Top, Left,
    ''' Width and Height.
    ''' </summary>
    Public Sub Friend_Index_037_Control()
        Me.Top = dtIndex(dtIndex_Form_037_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_037_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_037_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_037_Entry - 1).Height

        Select Case dtIndex_Form_037_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_037_Entry - 1).Width

                ' AllowDrop is recomputed on every "O" command. An entry that changed from "N" to
                ' "Z", or a switch out of Mente mode, stops drops the next time this runs.
                Select Case dtIndex(dtIndex_Form_037_Entry - 1).Status
                    Case "N", "Z"
                        '#####################################################
                        '未使用の時の処理
                        '#####################################################

                        If dtIndex(dtIndex_Form_037_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            '*** ボタンのドロップを有効にする。
                            Friend_Index_Button.AllowDrop = True
                        Else
                            '*** ボタンのドロップを無効にする。
                            Friend_Index_Button.AllowDrop = False
                        End If

                        '*** プロシージャの種類によって、動作を変える。
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_037_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_037_Entry - 1).Mode = "C"
                                    Case Else
                                End Select

                            Case "Mente"
                                dtIndex(dtIndex_Form_037_Entry - 1).Mode = "O"
                            Case Else
                        End Select

                    Case Else
                        '#####################################################
                        '使用中の時の処理
                        '#####################################################
                        dtIndex(dtIndex_Form_037_Entry - 1).Mode = "O"
                End Select

            ' "S" only recolours the text button with the selection colours. A later "R" command,
            ' which reruns Friend_Image_SetUP, restores the record's normal colours.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()

            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_037_Entry - 1).Mode = "C"

            ' "E" marks the record open and raises the text button's Click in code, so the same
            ' Menu or Mente click handling runs as for a user click.
            Case "E" '####一発実行
                dtIndex(dtIndex_Form_037_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            ' "T" marks the record "T", then closes and disposes the form. This instance must not
            ' be used after this command.
            Case "T"
                dtIndex(dtIndex_Form_037_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            ' "P" and "Q" only get the bounds reapplied above.
            Case "P", "Q"
            Case Else
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the look of both buttons from the current record: fonts first, then text, colours
    ''' and icon by Status, and last the image button background by Anchor. It is called from Load,
    ''' from the "R" command and after a Mente click toggles Check.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim No As Integer
        Dim Color_No As Integer
        Dim Old_Font As Font = Friend_Index_Button.Font
        Dim Old_Font_Image As Font = Friend_Index_Image_Button.Font

        ' dtOption_Select_25 picks the bold text size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10
        ' pt. Any other value, for example 5, is written back to the shared option as 0 and gets 9
        ' pt.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(Old_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(Old_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(Old_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(Old_Font.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The image button always gets a regular 5.25 pt font in the family it already had.
        Friend_Index_Image_Button.Font = New Font(Old_Font_Image.FontFamily, 5.25)
        ' Each call creates new Font objects, so the fonts they replaced are disposed once the new
        ' ones are assigned. The reference test keeps a font that is still on the button from
        ' being disposed.
        If Old_Font IsNot Friend_Index_Button.Font Then Old_Font.Dispose()
        If Old_Font_Image IsNot Friend_Index_Image_Button.Font Then Old_Font_Image.Dispose()

        ' Status "A", "D" and "H" get full text, colours and icon. "N" and "Z" get the shared
        ' placeholder from dtIndex_Not_Use. Any other status keeps whatever text, colours and icon
        ' the buttons already had.
        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Status
            Case "A", "D", "H"
                '#####################################################
                'インデックスの情程構成
                '#####################################################
                Select Case dtIndex(dtIndex_Form_037_Entry - 1).Index_Type
                    Case "S"
                        '#####################################################
                        'シンプル
                        '#####################################################
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02

                    Case "M"
                        '#####################################################
                        'メイン
                        '#####################################################
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        ' "M" adds at most one extra line. Fuka_Line "Y" adds Button_04 and
                        ' Comment_Line is then ignored; only with Fuka_Line "N" can Comment_Line
                        ' "Y" add Button_03. Example: both flags "Y" gives three lines: 01, 02,
                        ' 04.
                        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_037_Entry - 1).Comment_Line
                                    Case "N"
                                        Exit Select

                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03

                                    Case Else
                                        Exit Select
                                End Select

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04

                            Case Else
                                Exit Select
                        End Select

                    Case "L"
                        '#####################################################
                        'ロング
                        '#####################################################
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        ' "L", and "X" below which is built the same way, checks both flags
                        ' independently, Button_04 before Button_03. With both flags "Y" the text
                        ' has four lines: 01, 02, 04, 03.
                        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Fuka_Line
                            Case "N"
                                Exit Select

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04

                            Case Else
                                Exit Select
                        End Select
                        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Comment_Line
                            Case "N"
                                Exit Select

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03

                            Case Else
                                Exit Select
                        End Select

                    Case "X"
                        '#####################################################
                        'エクステント
                        '#####################################################
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Fuka_Line
                            Case "N"
                                Exit Select

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04

                            Case Else
                                Exit Select
                        End Select
                        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Comment_Line
                            Case "N"
                                Exit Select

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03

                            Case Else
                                Exit Select
                        End Select

                End Select

                '#####################################################
                'インデックスの色設定
                '#####################################################
                Select Case dtIndex(dtIndex_Form_037_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" uses option colours by ID: "F" and "W" get folder
                        ' colours, "C", "L" and "U" get shortcut-button colours, and any other ID
                        ' gets file colours. "S" uses custom colours. Any other Color_Mode leaves
                        ' the colours as they were.
                        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Color_Mode
                                '#####################################################
                                'デフォルトカラー設定
                                '#####################################################
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_037_Entry - 1).ID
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
                                ' dtIndex_Color, and 0 keeps the current colour. For example
                                ' Color_B_No = 3 reads the A, R, G and B values of
                                ' dtIndex_Color(2). Background and text are checked separately, so
                                ' only one of them may be custom.
                                If dtIndex(dtIndex_Form_037_Entry - 1).Color_B_No > 0 Then
                                    Color_No = dtIndex(dtIndex_Form_037_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(Color_No - 1).Color_A_No, dtIndex_Color(Color_No - 1).Color_R_No, dtIndex_Color(Color_No - 1).Color_G_No, dtIndex_Color(Color_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_037_Entry - 1).Color_F_No > 0 Then
                                    Color_No = dtIndex(dtIndex_Form_037_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(Color_No - 1).Color_A_No, dtIndex_Color(Color_No - 1).Color_R_No, dtIndex_Color(Color_No - 1).Color_G_No, dtIndex_Color(Color_No - 1).Color_B_No)
                                End If
                            Case Else

                        End Select
                        '*** MYメニューとMente画面のインデックスはオプションの登録による色を使う。
                    Case "H"
                        ' Hold and delete statuses ignore Color_Mode and ID and always take their
                        ' option colours.
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "D"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                    Case Else
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font
                End Select

                '#####################################################
                'インデックスのイメージ
                '#####################################################
                No = dtIndex(dtIndex_Form_037_Entry - 1).Image_Number
                ' Icon precedence: Check "C" shows image 9 of the main form's control image list;
                ' otherwise status "D" shows image 7. Otherwise Image_ID picks the table and the
                ' 1-based Image_Number picks the entry, so "F" with 4 shows dtIcon_Folder(3). An
                ' unknown Image_ID clears the icon.
                Select Case dtIndex(dtIndex_Form_037_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)

                    Case Else
                        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)

                            Case Else
                                Select Case dtIndex(dtIndex_Form_037_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(No - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(No - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(No - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(No - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select

            ' "N" and "Z" share the placeholder text, icon and alignment from dtIndex_Not_Use.
            ' They differ only in colours: "N" uses the placeholder colours and "Z" uses the
            ' delete colours.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font

                ' The Check mark takes precedence over the placeholder icon here too, so a checked
                ' unused entry shows the check image.
                Select Case dtIndex(dtIndex_Form_037_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select

                ' Index_Text_Mode "C" centres the placeholder text; any other value aligns it
                ' left.
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                Select Case dtIndex(dtIndex_Form_037_Entry - 1).Check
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

        ' Runs for every status. Anchor "A" gives the image button a gray background and any other
        ' value gives black. Its text is cleared so only the background image shows.
        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""

    End Sub
#End Region

#Region "Friend_Index_Form_Module_Proc"
#Region "Friendl_Index_Procedure"
    ''' <summary>
    ''' Hooked to the form and both buttons, so entering any of them opens the form to its stored
    ''' width in Menu mode. Unused entries ("N" or "Z") stay as they are, and Mente mode does
    ''' nothing.
    ''' </summary>
    Private Sub Friend_Index_037_Form_MouseEnter(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.MouseEnter, Friend_Index_Button.MouseEnter, MyBase.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_037_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_037_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_037_Entry - 1).Width
                    dtIndex(dtIndex_Form_037_Entry - 1).Mode = "O"
                End If

            Case "Mente"
            Case Else
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' The text button is disabled while the mode-specific handler runs and re-enabled afterwards.
    ''' A procedure mode other than Menu or Mente only disables and re-enables it.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
            Case Else
        End Select
        Friend_Index_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Starts the entry according to its Status and ID. History is recorded through
    ''' dtHistory_Add_Path and Friend_Module_History_Data_Update only after Process.Start returns
    ''' without an exception. A failure shows a short message at the form's right edge instead.
    ''' After the Select, the form collapses and Friend_Menu_Form is asked to close its indexes.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim proc_info As New ProcessStartInfo()
        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Status
            Case "A", "H" '####このショートカットは使用中です。
                ' An ID other than "F", "W", "C", "L", "U" or "D" starts nothing, but the form is
                ' still collapsed below.
                Select Case dtIndex(dtIndex_Form_037_Entry - 1).ID
                    Case "F", "W" '####フォルダー
                        ' With dtOption_Select_29 = 0, the path is stored in dtOption_Folder_01
                        ' and saved by Friend_Module_Registry_Sub_Folder_Save before
                        ' Friend_of_Filer.exe in dcProgram_Home_Dir starts. That program gets the
                        ' arguments "1 REG", not the path. Any other value opens the path in
                        ' Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_037_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                proc_info.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                proc_info.Arguments = "1" & " " & "REG"
                                Try
                                    Process.Start(proc_info)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_037_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_037_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_037_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                    ' The control panel is started without a path and is not added to history.
                    Case "C" '####コントロール
                        Try
                            Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbNewLine & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    ' "L" and "U" pass the stored path straight to Process.Start, so the shell
                    ' chooses what opens it.
                    Case "L", "U"
                        Try
                            Process.Start(dtIndex(dtIndex_Form_037_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_037_Entry - 1).Path
                            Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' When Image_ID is "P", the program is the Path of dtParg_Icon at the entry's
                    ' 1-based Image_Number, also left in dtParg_Icon_Entry. The entry's path is
                    ' wrapped in double quotes so a path with spaces stays one argument. Any other
                    ' Image_ID opens the path in Explorer.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_037_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_037_Entry - 1).Image_Number
                                proc_info.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                proc_info.Arguments = """" & dtIndex(dtIndex_Form_037_Entry - 1).Path & """"
                                Try
                                    Process.Start(proc_info)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_037_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_037_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_037_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select

            ' Deleted and unused entries start nothing; they only show a warning 300 pixels wide.
            Case "D" '####このショートカットは削除されています。
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            Case "N", "Z" '####このショートカットは未使用です。
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        ' Reached after every status branch, including failed starts and warnings, so each Menu
        ' click ends with the form collapsed.
        Me.Width = 24
        dtIndex(dtIndex_Form_037_Entry - 1).Mode = "C"
        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Toggles Check between "C" and a single space. It redraws at once, which swaps the icon to or
    ''' from the check image.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_037_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_037_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_037_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' In Menu mode this toggles between open at the stored width ("O") and collapsed to 24 pixels
    ''' ("C"). It decides by the record's Mode, not by the current width.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_037_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_037_Entry - 1).Width
                    dtIndex(dtIndex_Form_037_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_037_Entry - 1).Mode = "C"
                End If
            Case "Mente"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Only the right button is handled. Menu mode opens the property view for in-use entries, and
    ''' Mente mode opens maintenance, which itself rejects unused entries.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_037_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select

                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()

                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unused entries are refused with a message. Other entries are edited through a modal dialog
    ''' that exchanges data only through shared variables.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If dtIndex(dtIndex_Form_037_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_037_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbNewLine & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        Else
            ' The caller's position and width, the record in dtIndex_Update and ptButton_Index in
            ' dtButton_Edit must all be set before ShowDialog, because the dialog reads them from
            ' there.
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_037_Entry - 1)
            dtButton_Edit = ptButton_Index
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            ' Only a return of "N" writes the edited record and button text back and asks
            ' Folder_Mente_Form to close its indexes. Any other return discards the edit.
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_037_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the current record in dtIndex_Property for Friend_Property_Messge_Form and shows that
    ''' form modelessly, so this handler returns at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        dtIndex_Property = dtIndex(dtIndex_Form_037_Entry - 1)
        Call Friend_Property_Messge_Form.Show()
    End Sub

    ''' <summary>
    ''' Only file-drop data gets the Copy effect; any other data leaves the effect unchanged.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Records the dropped paths in dtDrop_Path and leaves the work to Friend_Drop_Timer_037,
    ''' restarted at 500 ms. Stopping the timer first means a second drop before the tick restarts
    ''' the wait rather than adding a second pending run.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        Friend_Drop_Timer_037.Stop()
        Friend_Drop_Timer_037.Enabled = False

        ' The shared counters are reset on each drop, so only the latest drop reaches the tick.
        dtDrop_Index_Status = "N" : dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim fileNames() As String
            fileNames = CType(e.Data.GetData(DataFormats.FileDrop), String())

            ' Paths that are neither an existing folder nor an existing file are skipped without
            ' counting. Counting stops at the second counted path with status "O". Example: a
            ' missing path, a folder and then a file store the folder as "P" in slot 0 and the
            ' file as "F" in slot 1, then the loop ends.
            For Each fileName As String In fileNames
                If System.IO.Directory.Exists(fileName) Then '***ドロップされたパスはフォルダだった場合
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = fileName

                ElseIf System.IO.File.Exists(fileName) Then '***ドロップされたパスはファイルだった場合
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = fileName

                End If

                If dtDrop_Index_Use_Entry > 1 Then
                    '*** 複数のエントリがある。
                    dtDrop_Index_Status = "O" : Exit For

                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        Friend_Drop_Timer_037.Interval = 500
        Friend_Drop_Timer_037.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer is stopped first so the handler runs once per drop. When anything was counted, the
    ''' count is forced to 1, so only the first stored path becomes the index even after a
    ''' multi-path drop.
    ''' </summary>
    Private Sub Friend_Drop_Timer_037_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_037.Tick
        Friend_Drop_Timer_037.Stop()
        Friend_Drop_Timer_037.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            ' Each path goes into its dtIndex_Drop slot and is handed over through dtIndex_Param.
            ' Friend_Module_New_Index_Make and Friend_Module_New_Index_Button_Make work on
            ' dtIndex_Param, which is copied back afterwards, so these four statements must stay
            ' in this order.
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next

            '*** 表示例外のインデックスを通常に戻す。
            Select Case dtIndex(dtIndex_Form_037_Entry - 1).Anchor
                Case "A"
                    ' The built record replaces this entry as a whole, so Anchor is set again
                    ' afterwards: "A" is kept and any other value becomes "N".
                    dtIndex(dtIndex_Form_037_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_037_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_037_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_037_Entry - 1).Anchor = "N"
            End Select

            ' As after an accepted edit, Folder_Mente_Form is asked to close its indexes once the
            ' entry has been replaced.
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' Nothing usable was dropped, so a warning is shown 36 pixels from the form's left
            ' edge instead of at its right edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub

#End Region

#End Region
End Class
