''' <summary>
''' Drives one slot (number 22) of a shortcut index strip. The slot is a form with a text button and
''' a small image button. Its position, size, text, colors and icon come from the shared entry
''' dtIndex(dtIndex_Form_022_Entry - 1) and the button text record dtButton_Index(21). Load and
''' Friend_Index_022_Control read the shared letter dtIndex_Form_022_Mode to open the slot, collapse
''' it to a 24-pixel strip, highlight, redraw, click or close it, and they write the resulting state
''' back to the entry's Mode. In "Menu" mode a click launches the entry's path and collapses the
''' slot; in "Mente" mode a left click toggles the entry's check mark and a right click opens the
''' update dialog. Files or folders dropped on the button are collected into dtDrop_Path, and 500 ms
''' later a timer builds an index entry from the first one and stores it in this slot.
''' </summary>
Public Class Friend_Index_022_Form
    ''' <summary>
    ''' Fixed 1-based slot number of this form; the array element it selects is number 21.
    ''' </summary>
    Dim ptButton_Entry As Int16 = 22
    ''' <summary>
    ''' Button text record for this slot, taken from dtButton_Index at load; Friend_Image_SetUP
    ''' builds the button text from its Button_01 to Button_04 fields.
    ''' </summary>
    Dim ptButton_Index As Dummy_Button
    ''' <summary>
    ''' Applies the form colors and the saved geometry, builds the button face, then uses the
    ''' requested mode letter to decide whether the slot starts open or collapsed. Every dtIndex
    ''' access subtracts 1 because entry numbers are 1-based.
    ''' </summary>
    Private Sub Friend_Index_022_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ptEvent_Mode As Char

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(dtIndex_Form_022_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_022_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_022_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_022_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_022_Proc"

        ' Must come before Friend_Image_SetUP, which reads ptButton_Index for the text of
        ' registered entries.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Call Friend_Image_SetUP()

        ptEvent_Mode = dtIndex_Form_022_Mode
        Select Case ptEvent_Mode
            Case "C"
                '閉じるモードのとき
                Me.Width = 24
                dtIndex(dtIndex_Form_022_Entry - 1).Mode = "C"
            Case "O"
                '通常使用モードのとき
                Select Case dtIndex(dtIndex_Form_022_Entry - 1).Status
                    ' Entries with Status "N" or "Z" depend on the processing mode; every other
                    ' status simply stays open.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode the slot never accepts dropped files.
                                Friend_Index_Button.AllowDrop = False
                                '実行中のときはCloseしない
                                Select Case dtOption_Select_49
                                    '0:実行後のウインドはクローズしない
                                    Case 0
                                        ' With dtOption_Select_49 = 0 the slot stays open, with 1
                                        ' it collapses as in mode "C"; any other value leaves
                                        ' Width and Mode as already set.
                                        dtIndex(dtIndex_Form_022_Entry - 1).Mode = "O"
                                    '1:実行後のウインドはクローズする
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_022_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' Drops are accepted only on "N" entries in Mente mode; "Z"
                                ' entries refuse them.
                                If dtIndex(dtIndex_Form_022_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If

                                dtIndex(dtIndex_Form_022_Entry - 1).Mode = "O"
                            ' Any other processing mode leaves Mode unchanged.
                            Case Else

                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_022_Entry - 1).Mode = "O"

                End Select
            ' Any other mode letter changes nothing beyond the geometry and face already applied.
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Called by other code after it sets dtIndex_Form_022_Mode. It first restores geometry from
    ''' the entry, then acts on the letter: "O" open, "S" paint selection colors, "R" rebuild the
    ''' face, "C" collapse, "E" run the button click, "P"/"Q" nothing, "T" close and dispose. Any
    ''' other letter only repositions the form.
    ''' </summary>
    Public Sub Friend_Index_022_Control()
        Dim ptEvent_Mode As Char

        Me.Top = dtIndex(dtIndex_Form_022_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_022_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_022_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_022_Entry - 1).Height

        ptEvent_Mode = dtIndex_Form_022_Mode
        Select Case ptEvent_Mode
            Case "O"
                '使用している
                Me.Width = dtIndex(dtIndex_Form_022_Entry - 1).Width
                '使用していない
                Select Case dtIndex(dtIndex_Form_022_Entry - 1).Status
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(dtIndex_Form_022_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If

                        ' Same Menu/Mente choice as in Load; AllowDrop has already been settled
                        ' above, so the Mente branch only marks the slot open.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                '実行中のときはCloseしない
                                Select Case dtOption_Select_49
                                    '0:実行後のウインドはクローズしない
                                    Case 0
                                        dtIndex(dtIndex_Form_022_Entry - 1).Mode = "O"
                                    '1:実行後のウインドはクローズする
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_022_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_022_Entry - 1).Mode = "O"
                            Case Else

                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_022_Entry - 1).Mode = "O"

                End Select
            Case "S"
                ' Only the text button is recolored; a later "R" call or any Friend_Image_SetUP
                ' run puts the status colors back.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "C"
                '閉じる
                Me.Width = 24
                dtIndex(dtIndex_Form_022_Entry - 1).Mode = "C"
            Case "E"
                ' Marks the slot open, then raises the button's Click event in code, so the same
                ' Menu or Mente path runs as for a user click; in Menu mode that path ends by
                ' collapsing the slot again.
                dtIndex(dtIndex_Form_022_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "P", "Q"
            Case "T"
                ' Mode "T" is written to the shared entry before closing, so code reading dtIndex
                ' afterwards sees the slot as ended; this form instance is disposed and must not
                ' be reused.
                dtIndex(dtIndex_Form_022_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the whole face from the entry: fonts, button text, colors, icon and the image
    ''' button's anchor color. It runs at Load, on mode "R" and after each Mente check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptColor_No As Int32
        Dim ptFont_Button As Font
        Dim ptFont_Image_Button As Font
        Dim ptFont_Update_Mode As Int16

        ptFont_Button = Friend_Index_Button.Font
        ptFont_Image_Button = Friend_Index_Image_Button.Font
        ' dtOption_Select_25 picks the bold text size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10
        ' pt. Any other value is reset to 0 in the shared option and drawn at 9 pt.
        ptFont_Update_Mode = dtOption_Select_25
        Select Case ptFont_Update_Mode
            Case 0
                Friend_Index_Button.Font = New Font(ptFont_Button.FontFamily, 9.0!, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptFont_Button.FontFamily, 9.5!, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptFont_Button.FontFamily, 10.0!, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptFont_Button.FontFamily, 9.0!, FontStyle.Bold)
        End Select
        ' The image button always gets a fixed 5.25 pt font in its current family.
        Friend_Index_Image_Button.Font = New Font(ptFont_Image_Button.FontFamily, 5.25!)
        ' Fonts that were replaced are disposed to release their GDI resources. The IsNot check
        ' avoids disposing a font still assigned, but because New Font always returns a new
        ' object, the old fonts are disposed on each call.
        If ptFont_Button IsNot Friend_Index_Button.Font Then ptFont_Button.Dispose()
        If ptFont_Image_Button IsNot Friend_Index_Image_Button.Font Then ptFont_Image_Button.Dispose()

        ' Status "A", "D" and "H" are registered entries drawn from the button record; "N" and "Z"
        ' use the shared not-in-use template dtIndex_Not_Use. Any other status leaves text, colors
        ' and icon as they were, and only the anchor color below is applied.
        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Status
            Case "A", "D", "H"
                ' Every type starts with Button_01 and Button_02 on two lines. For "M", Fuka_Line
                ' "Y" adds only Button_04, otherwise Comment_Line "Y" adds Button_03. For "L" and
                ' "X", Button_04 and then Button_03 can both be added; with both flags "Y" the
                ' text is four lines in the order 01, 02, 04, 03. An unknown type keeps the old
                ' text.
                Select Case dtIndex(dtIndex_Form_022_Entry - 1).Index_Type
                    Case "S"
                        '使用しているものをボタンに登録
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                    Case "M"
                        '使用しているものをボタンに登録
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                        '末行をボタンに登録
                        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Fuka_Line
                            Case "N"
                                '末行をボタンに登録
                                Select Case dtIndex(dtIndex_Form_022_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04
                        End Select
                    Case "L"
                        '使用しているものをボタンに登録
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                        '末行をボタンに登録
                        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03
                        End Select
                    Case "X"
                        '使用しているものをボタンに登録
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02
                        '末行をボタンに登録
                        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03
                        End Select
                    Case Else
                End Select

                '使用しているときの色設定
                Select Case dtIndex(dtIndex_Form_022_Entry - 1).Status
                    Case "A"
                        ' For status "A", Color_Mode "N" takes option colors by ID: "F"/"W" use
                        ' folder colors, "L"/"U"/"C" use shortcut colors, anything else uses file
                        ' colors. "S" uses the entry's own palette numbers. Any other Color_Mode
                        ' keeps the current colors.
                        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_022_Entry - 1).ID
                                    Case "F", "W"
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "L", "U", "C"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                ' Color_B_No and Color_F_No are 1-based indexes into
                                ' dtIndex_Color; zero or less keeps the current color. For
                                ' example, Color_B_No = 3 reads dtIndex_Color(2) and builds the
                                ' ARGB color from its A, R, G and B fields.
                                If dtIndex(dtIndex_Form_022_Entry - 1).Color_B_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_022_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = System.Drawing.Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No, dtIndex_Color(ptColor_No - 1).Color_R_No, dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_022_Entry - 1).Color_F_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_022_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = System.Drawing.Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No, dtIndex_Color(ptColor_No - 1).Color_R_No, dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)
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

                ' Image_Number is a 1-based index into whichever icon table Image_ID names.
                Dim ptImage_Number As Int32
                ptImage_Number = dtIndex(dtIndex_Form_022_Entry - 1).Image_Number
                ' A check mark "C" wins over everything: checked entries show image 9 of the main
                ' form's control image list. Otherwise a deleted entry shows image 7, and the rest
                ' take their icon from the table Image_ID selects ("A", "F", "I" or "P"), or no
                ' image for any other ID.
                Select Case dtIndex(dtIndex_Form_022_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_022_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_Number - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_Number - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_Number - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_Number - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case "N"
                ' Text and colors come from the shared template, so every unused slot looks the
                ' same.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font

                Select Case dtIndex(dtIndex_Form_022_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        ' The template's icon is shown only when its Icon_Mode is "S"; otherwise
                        ' the image button is blank.
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select

                ' Alignment is set only for unused slots; registered entries keep whatever
                ' alignment the button already had.
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Friend_Index_Button.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                End Select
            Case "Z"
                'ボタンの色を変える
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                ' A "Z" slot shows the not-in-use text but with the delete colors, which sets it
                ' apart from a plain "N" slot.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_022_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select

                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Friend_Index_Button.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                End Select
        End Select

        ' Applies to every status: Anchor "A" paints the image button gray, any other value black.
        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = System.Drawing.Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = System.Drawing.Color.Black
        End Select
        ' Clears any text so only the background image shows.
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' One handler serves the form and both buttons, so hovering anywhere on the slot reopens it.
    ''' In Menu mode a registered slot returns to its saved width with Mode "O"; "N" and "Z" slots
    ''' stay as they are, and Mente mode does nothing.
    ''' </summary>
    Private Sub Friend_Index_022_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter

        Select Case dtIndex_Form_Proc_Mode

            Case "Menu"
                If dtIndex(dtIndex_Form_022_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_022_Entry - 1).Status = "Z" Then
                    '未使用のときはなにもしない
                Else
                    Me.Width = dtIndex(dtIndex_Form_022_Entry - 1).Width
                    dtIndex(dtIndex_Form_022_Entry - 1).Mode = "O"
                End If
            Case "Mente"

        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the launch or toggle runs, so clicks arriving in that
        ' time are ignored; it is re-enabled afterwards. Any processing mode other than Menu or
        ' Mente does nothing.
        Friend_Index_Button.Enabled = False

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select

        Friend_Index_Button.Enabled = True
    End Sub
    ''' <summary>
    ''' Launches the entry according to its Status and ID. After a successful start, the path is
    ''' recorded through dtHistory_Add_Path and Friend_Module_History_Data_Update; a failed start
    ''' shows a short message beside the form. Whatever the outcome, it ends by collapsing the slot
    ''' and asking the menu form to close the index.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' Start info used only for the filer launch and the associated-program launch; the other
        ' branches call Process.Start directly.
        Dim I As System.Diagnostics.ProcessStartInfo
        I = New System.Diagnostics.ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_022_Entry - 1).ID
                    Case "F", "W"

                        ' dtOption_Select_29 = 0 opens the folder in Friend_of_Filer.exe from the
                        ' program home directory; any other value opens it in Windows Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                ' The folder is not on the filer's command line. It is stored in
                                ' dtOption_Folder_01 and saved by
                                ' Friend_Module_Registry_Sub_Folder_Save before the start, with
                                ' the fixed arguments "1 REG", so the save must come first.
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_022_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                'ファイラーのエクスプローラー実行
                                I.FileName = dcProgram_Home_Dir + "\Friend_of_Filer.exe"
                                I.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(I)

                                    ' History is updated only when Process.Start returns without
                                    ' an exception, so failed launches are not recorded.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_022_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '*E ショートカットの実行
                                    '　登録されたフォルダにアクセスできません。
                                    dtShort_Msg_Top = Me.Top
                                    ' Places the message just to the right of the form: same top,
                                    ' left edge at the form's right edge.
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf _
                                                + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    '標準のエクスプローラで表示
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_022_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_022_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '*E ショートカットの実行
                                    '　登録されたフォルダにアクセスできません。
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf _
                                                + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' ID "C" opens Control Panel and adds nothing to history.
                    Case "C"
                        Try
                            'コントロールパネルを開く
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            '*E コントロールパネルの展開
                            '　コントロールパネルにアクセスできません。
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" + vbCrLf _
                                        + "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For "L" and "U" the stored path itself is started, with no program named.
                    Case "L", "U"
                        Try
                            'URLを実行
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_022_Entry - 1).Path)

                            dtHistory_Add_Path = dtIndex(dtIndex_Form_022_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            '*E ショートカットの実行
                            '　登録されたショートカットにアクセスできません。
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" + vbCrLf _
                                        + "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For ID "D", Image_ID "P" starts the program stored in dtParg_Icon at the
                    ' entry's Image_Number with the path as its argument; any other Image_ID opens
                    ' the path with Explorer.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_022_Entry - 1).Image_ID
                            '3:アプリケーションの実行
                            Case "P"
                                ' Sets the shared dtParg_Icon_Entry as well as using it locally.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_022_Entry - 1).Image_Number
                                I.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                I.Arguments = """" & dtIndex(dtIndex_Form_022_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(I)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_022_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '*E ショートカットの実行
                                    '　登録されたフォルダにアクセスできません。
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf _
                                                + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    '標準のエクスプローラで表示
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_022_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_022_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    '*E ショートカットの実行
                                    '　登録されたファイルにアクセスできません。
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf _
                                                + "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                End Select
            ' Deleted entries launch nothing and only show a message.
            Case "D"
                '*E ショートカットの実行
                '　削除されたショートカットです。
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" + vbCrLf _
                            + "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                '*E ショートカットの実行
                '　未登録のエントリです。
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" + vbCrLf _
                            + "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Runs for every status, including failures and unregistered entries, so a Menu click
        ' always collapses the slot and asks the menu form to close the index.
        Me.Width = 24
        dtIndex(dtIndex_Form_022_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub
    ''' <summary>
    ''' Toggles the check mark between "C" and a single space; any other value becomes "C". The face
    ''' is then redrawn, so a checked entry shows image 9 and an unchecked one gets its icon back.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        'checkしているかどうか調べる

        If dtIndex(dtIndex_Form_022_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_022_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_022_Entry - 1).Check = "C"
        End If

        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' In Menu mode the image button toggles the slot between collapsed and open according to the
    ''' entry's Mode; in Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_022_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_022_Entry - 1).Width
                    dtIndex(dtIndex_Form_022_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_022_Entry - 1).Mode = "C"
                End If
            Case "Mente"

        End Select
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button is handled here; left clicks go through the Click handler.
        If e.Button <> System.Windows.Forms.MouseButtons.Right Then Exit Sub

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                ' In Menu mode a right click on a registered entry shows its property window; "N"
                ' and "Z" entries ignore it.
                Select Case dtIndex(dtIndex_Form_022_Entry - 1).Status
                    Case "N", "Z"
                    Case Else
                        'Index_プロパティのプロパティメッセージを表示

                        Call Friend_Index_Button_Index_プロパティ_Proc()

                End Select

            Case "Mente"
                Call Friend_Index_Button_Right_Clock_Proc()
        End Select

    End Sub
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        ' Unused slots cannot be edited, so the method shows a message and stops before opening
        ' the dialog.
        If dtIndex(dtIndex_Form_022_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_022_Entry - 1).Status = "Z" Then
            'ショートカットメッセージ+ショートカットオプション
            '　未使用のインデックスはメンテナンスできません。
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" + vbCrLf _
                        + "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If

        '未使用ではない時
        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width
        dtIndex_Update = dtIndex(dtIndex_Form_022_Entry - 1)

        dtButton_Edit = ptButton_Index
        ' ShowDialog blocks until the dialog closes; a form shown as a dialog is not disposed on
        ' close, so it is disposed here.
        Friend_Mente_Index_Update_Form.ShowDialog()
        Friend_Mente_Index_Update_Form.Dispose()
        ' Only a return of "N" commits the edited entry and button record; any other value
        ' discards the edits. After a commit, Folder_Mente_Form is asked to close the index.
        If dtUpdate_Form_Return = "N" Then
            dtIndex(dtIndex_Form_022_Entry - 1) = dtIndex_Update
            ptButton_Index = dtButton_Edit
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        End If
    End Sub

    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' The property window reads the entry from dtIndex_Property and is shown modelessly.
        dtIndex_Property = dtIndex(dtIndex_Form_022_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' Only file-drop data gets the Copy effect; any other data keeps the default effect, so
        ' the drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' Stops a pending timer, so a new drop restarts the 500 ms wait instead of letting an
        ' earlier tick process a half-filled buffer.
        Friend_Drop_Timer_022.Stop()
        Friend_Drop_Timer_022.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim fileNameList As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            For Each path As String In fileNameList
                ' Existing folders are stored with Mode "P", existing files with "F", and paths
                ' that exist as neither are skipped.
                If System.IO.Directory.Exists(path) Then
                    'フォルダの時
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = path

                ElseIf System.IO.File.Exists(path) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = path
                End If

                ' Once a second item is stored, the status becomes "O" and the loop stops, so at
                ' most two entries are filled. For example, dropping three files fills entries 1
                ' and 2 and leaves the count at 2.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If

        ' Building the index is deferred to the timer tick, so the DragDrop handler returns before
        ' that work starts.
        Friend_Drop_Timer_022.Interval = 500
        Friend_Drop_Timer_022.Enabled = True

    End Sub
    ''' <summary>
    ''' Stopped at once, so each drop is processed a single time.
    ''' </summary>
    Private Sub Friend_Drop_Timer_022_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_022.Tick
        Friend_Drop_Timer_022.Stop()
        Friend_Drop_Timer_022.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first dropped path becomes an index, even when
            ' two were collected.
            dtDrop_Index_Use_Entry = 1
            ' Called before building the new entry.
            Call Friend_Module_Master_Index_Height_Size_Make()

            Dim dtLoop_End_Entry As Int16
            dtLoop_End_Entry = dtDrop_Index_Use_Entry
            For dtDrop_Index_Entry = 1 To dtLoop_End_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path

                ' dtIndex_Param is the shared in/out record: it is loaded with the dropped path
                ' before the two make routines run and copied back afterwards, so dtIndex_Drop
                ' holds the built entry.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)

                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()

                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next

            ' The built entry replaces this slot's entry whole, but the slot keeps Anchor "A" if
            ' it had it; any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_022_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_022_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_022_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_022_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_022_Entry - 1).Anchor = "N"
            End Select

            ' Asks Folder_Mente_Form to close the index after the slot is replaced.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            '*E インデックスに登録する情報がありません。
            dtShort_Msg_Top = Me.Top
            ' This message is placed 36 pixels right of the form's left edge rather than at its
            ' right edge.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If

    End Sub
End Class
