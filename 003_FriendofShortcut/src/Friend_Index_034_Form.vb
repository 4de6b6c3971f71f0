''' <summary>
''' Shows one entry of the shared dtIndex array as a form holding a text button and a small image
''' button. Friend_Image_SetUP paints that entry from its dtIndex record, its dtButton_Index record
''' and the shared option colours and fonts. Load and Friend_Index_034_Control size the form from
''' the record and either open it to the stored width or collapse it to 24 pixels, writing the
''' choice back to the record's Mode. dtIndex_Form_034_Mode drives both methods, and other forms set
''' it before calling Friend_Index_034_Control. In "Menu" mode a click opens the entry's path and
''' collapses the form. In "Mente" mode a click toggles a check mark, a right-click opens an update
''' dialog, and a dropped file or folder can replace the entry.
''' </summary>
Public Class Friend_Index_034_Form

    ''' <summary>
    ''' A 1-based number into dtButton_Index (34 reads element 33). It is separate from
    ''' dtIndex_Form_034_Entry, which selects the dtIndex record.
    ''' </summary>
    Private ptButton_Entry As Short = 34
    ''' <summary>
    ''' The dtButton_Index record taken at load. Friend_Image_SetUP builds the button text from its
    ''' Button_01 to Button_04, and the Mente update dialog can replace it.
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    Private Sub Friend_Index_034_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' dtIndex is zero-based while entry numbers start at 1, which is why every access here
        ' subtracts one.
        Me.Top = dtIndex(dtIndex_Form_034_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_034_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_034_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_034_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_034_Proc"
        ' This must run before Friend_Image_SetUP on the next line, because the setup reads the
        ' text lines from ptButton_Index.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Call Friend_Image_SetUP()
        ' "C" collapses the form to 24 pixels and records "C" in Mode, which the image-button
        ' click later reads to decide whether to open or close. Any letter other than "C" or "O"
        ' leaves the form at the stored bounds without touching Mode.
        Select Case dtIndex_Form_034_Mode
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_034_Entry - 1).Mode = "C"
            Case "O"

                Select Case dtIndex(dtIndex_Form_034_Entry - 1).Status
                    Case "N", "Z"

                        ' Only unused entries (status N or Z) come here. Their open or collapsed
                        ' state depends on whether the form serves the menu or maintenance.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                ' In Menu mode, dtOption_Select_49 chooses between starting open
                                ' (0) and starting collapsed (1). Any other value leaves Mode
                                ' unset and the width as loaded.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_034_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_034_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In maintenance, only an "N" entry accepts drops; a "Z" entry
                                ' stays open but refuses them.
                                If dtIndex(dtIndex_Form_034_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_034_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_034_Entry - 1).Mode = "O"

                End Select
        End Select


    End Sub
    ''' <summary>
    ''' Public entry point for other forms: they set dtIndex_Form_034_Mode and then call this
    ''' method. The stored bounds are always reapplied first, then the mode letter selects one
    ''' action: "S" highlights, "R" repaints, "C" collapses, "E" opens and clicks, and "T" closes.
    ''' "P" and "Q" do nothing more, as does any unlisted letter.
    ''' </summary>
    Public Sub Friend_Index_034_Control()

        Me.Top = dtIndex(dtIndex_Form_034_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_034_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_034_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_034_Entry - 1).Height
        Select Case dtIndex_Form_034_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_034_Entry - 1).Width

                Select Case dtIndex(dtIndex_Form_034_Entry - 1).Status
                    ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                    Case "N", "Z"
                        If dtIndex(dtIndex_Form_034_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' As in Load, only 0 and 1 change the state; any other option
                                ' value leaves the width as set above.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_034_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_034_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_034_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_034_Entry - 1).Mode = "O"
                End Select
            Case "S"
                ' "S" only recolours the button and leaves Mode alone. A later "R" repaint can
                ' replace these colours through Friend_Image_SetUP.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_034_Entry - 1).Mode = "C"
            Case "E"
                ' Mode is marked open before the simulated click. In Menu mode the click handler
                ' ends by collapsing the form to 24 pixels with Mode "C" again.
                dtIndex(dtIndex_Form_034_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Mode "T" stays in the shared record after the form is closed and disposed.
                dtIndex(dtIndex_Form_034_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            Case "P", "Q"
        End Select

    End Sub
    ''' <summary>
    ''' Repaints both buttons from the current dtIndex record. It runs at load, on an "R" request
    ''' and after each maintenance check toggle, so it must tolerate repeated calls.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptImage_Number, ptColor_No As Integer
        Dim ptButton_Font As Font = Friend_Index_Button.Font
        Dim ptImage_Font As Font = Friend_Index_Image_Button.Font
        ' dtOption_Select_25 picks 9, 9.5 or 10 point bold. An out-of-range value is reset in the
        ' shared option, so 5 becomes 0 and the font is 9 point.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9.0!, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9.5!, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 10.0!, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9.0!, FontStyle.Bold)
        End Select

        Friend_Index_Image_Button.Font = New Font(ptImage_Font.FontFamily, 5.25!)
        ' The Font objects captured before replacement are disposed so that repeated repaints do
        ' not keep old font handles alive. The IsNot test skips disposal if the control still
        ' holds the same object.
        If ptButton_Font IsNot Friend_Index_Button.Font Then ptButton_Font.Dispose()
        If ptImage_Font IsNot Friend_Index_Image_Button.Font Then ptImage_Font.Dispose()

        ' Statuses A, D and H draw their text from ptButton_Index. N and Z use the shared
        ' dtIndex_Not_Use placeholder. Any other status leaves text, colours and icon as they
        ' were, and only the anchor colour further down still applies.
        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Status
            Case "A", "D", "H"
                ' Index_Type "S" shows two lines. "L" and "X" append Button_04 when Fuka_Line is
                ' "Y" and then Button_03 when Comment_Line is "Y", so "L" with both set reads
                ' Button_01, Button_02, Button_04, Button_03. An unlisted type keeps the previous
                ' text.
                Select Case dtIndex(dtIndex_Form_034_Entry - 1).Index_Type
                    Case "S"

                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                    Case "M"

                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        ' For "M", Fuka_Line "Y" adds Button_04 and suppresses the comment line;
                        ' Button_03 is added only when Fuka_Line is "N" and Comment_Line is "Y".
                        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_034_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End Select
                    Case "L"

                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                        End Select
                    Case "X"

                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                        End Select
                End Select
                Select Case dtIndex(dtIndex_Form_034_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" chooses option colours by ID: F and W get folder colours,
                        ' C, L and U get shortcut-button colours, and anything else gets file
                        ' colours. A Color_Mode other than "N" or "S" keeps the existing colours.
                        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_034_Entry - 1).ID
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
                                ' Color_B_No and Color_F_No are 1-based numbers into
                                ' dtIndex_Color, and zero or less keeps the current colour. For
                                ' example, Color_B_No = 3 builds the back colour from the A, R, G
                                ' and B values of dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_034_Entry - 1).Color_B_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_034_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Drawing.Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No, dtIndex_Color(ptColor_No - 1).Color_R_No, dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_034_Entry - 1).Color_F_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_034_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Drawing.Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No, dtIndex_Color(ptColor_No - 1).Color_R_No, dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)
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
                ptImage_Number = dtIndex(dtIndex_Form_034_Entry - 1).Image_Number

                ' The icon is chosen by priority. A check mark ("C") wins with ImageList image 9;
                ' otherwise a "D" status shows image 7; otherwise Image_ID selects the icon table.
                ' An unknown Image_ID clears the icon.
                Select Case dtIndex(dtIndex_Form_034_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_034_Entry - 1).Image_ID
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
                ' Unused entries share one placeholder from dtIndex_Not_Use for text and colours.
                ' Its icon is shown only when Index_Icon_Mode is "S", and its text is centred only
                ' when Index_Text_Mode is "C".
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_034_Entry - 1).Check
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
            Case "Z"
                ' "Z" uses the same placeholder text, icon and alignment rules as "N", but takes
                ' the delete colours instead of the placeholder colours.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_034_Entry - 1).Check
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
        ' Applied for every status: Anchor "A" puts a gray background behind the icon, and any
        ' other value puts black.
        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Drawing.Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Drawing.Color.Black
        End Select

        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' Hovering over the form or either button in Menu mode expands a used entry to its stored
    ''' width and marks it open. Unused N and Z entries keep their state, and Mente mode ignores
    ''' hovering.
    ''' </summary>
    Private Sub Friend_Index_034_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_034_Entry - 1).Status = "N" Or
                   dtIndex(dtIndex_Form_034_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_034_Entry - 1).Width
                    dtIndex(dtIndex_Form_034_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select

    End Sub


    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the chosen handler runs and is re-enabled afterwards. A
        ' mode other than Menu or Mente does nothing between the two lines.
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
    ''' For A and H entries, the ID decides what gets launched; D, N and Z entries only show a
    ''' warning. Whatever happens, the method always ends by collapsing the form to 24 pixels and
    ''' asking the menu form to close its index.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim ptFriend_Sub_Path As New ProcessStartInfo()

        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_034_Entry - 1).ID
                    Case "F", "W"

                        ' With option 0, the folder is stored in dtOption_Folder_01 and saved
                        ' through Friend_Module_Registry_Sub_Folder_Save before
                        ' Friend_of_Filer.exe starts. The command line carries only "1 REG", not
                        ' the path.
                        Select Case dtOption_Select_29
                            Case 0

                                dtOption_Folder_01 = dtIndex(dtIndex_Form_034_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()

                                ptFriend_Sub_Path.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ptFriend_Sub_Path.Arguments = "1 REG"
                                Try
                                    Process.Start(ptFriend_Sub_Path)
                                    ' The path is added to history only after Process.Start
                                    ' returns without an exception. A failure instead shows a
                                    ' warning beside the form.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_034_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Each warning is placed level with the form's top and just
                                    ' past its right edge (Left + Width), with the width given in
                                    ' dtShort_Msg_Width.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Any option value other than 0 opens the folder in
                                    ' EXPLORER.EXE, with the path as its argument.
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_034_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_034_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case "C"
                        Try
                            ' The control panel launch records no history entry.
                            Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "L", "U"

                        Try
                            ' For L and U entries, the stored path itself is handed to
                            ' Process.Start as the thing to run.
                            Process.Start(dtIndex(dtIndex_Form_034_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_034_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "D"
                        ' Image_ID "P" runs the program stored in the dtParg_Icon entry that
                        ' Image_Number points to, and updates the shared dtParg_Icon_Entry as it
                        ' does. The path is wrapped in quotes, so a path containing spaces reaches
                        ' that program as one argument.
                        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_034_Entry - 1).Image_Number
                                ptFriend_Sub_Path.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptFriend_Sub_Path.Arguments = """" & dtIndex(dtIndex_Form_034_Entry - 1).Path & """"

                                Try
                                    Process.Start(ptFriend_Sub_Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_034_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else

                                Try
                                    ' Any other Image_ID opens the path through EXPLORER.EXE.
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_034_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_034_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                        End Select
                End Select
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Runs for every status, including the warning cases, so the menu always collapses after a
        ' click.
        Me.Width = 24
        dtIndex(dtIndex_Form_034_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub
    ''' <summary>
    ''' Toggles the check flag between "C" and a single space. The repaint then shows or removes the
    ''' check icon, which takes priority over the entry's own icon.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_034_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_034_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_034_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub
    ''' <summary>
    ''' In Menu mode, the image button toggles the form by its recorded Mode rather than its actual
    ''' width: "C" opens the form to the stored width, and anything else collapses it to 24 pixels.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"

                If dtIndex(dtIndex_Form_034_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_034_Entry - 1).Width
                    dtIndex(dtIndex_Form_034_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_034_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select

    End Sub
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button acts. In Menu mode it shows properties for used entries, and in
        ' Mente mode it opens maintenance.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_034_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Unused entries are refused with a warning. Otherwise the entry and its button record are
    ''' passed through the shared dtIndex_Update and dtButton_Edit, and the update form is shown
    ''' modally at this form's position.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        Select Case dtIndex(dtIndex_Form_034_Entry - 1).Status
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf & "未使用のインデックスはメンテナンスできません。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case Else
                dtUpdate_Form_Call_Top = Me.Top
                dtUpdate_Form_Call_Left = Me.Left
                dtUpdate_Form_Call_Width = Me.Width
                dtIndex_Update = dtIndex(dtIndex_Form_034_Entry - 1)
                dtButton_Edit = ptButton_Index

                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here; the next access to the default instance then creates a new form.
                Friend_Mente_Index_Update_Form.ShowDialog()
                Friend_Mente_Index_Update_Form.Dispose()
                ' Changes are written back only when the dialog returns "N". The maintenance form
                ' is then asked to close its index so it can rebuild.
                If dtUpdate_Form_Return = "N" Then
                    dtIndex(dtIndex_Form_034_Entry - 1) = dtIndex_Update
                    ptButton_Index = dtButton_Edit
                    Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
                End If
        End Select


    End Sub
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' Passes the entry through the shared dtIndex_Property and shows the property form
        ' modelessly, so this handler returns at once.
        dtIndex_Property = dtIndex(dtIndex_Form_034_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter

        ' Only file-drop data is given the Copy effect. Anything else keeps the default None, so
        ' Windows refuses the drop. These events fire only when AllowDrop was switched on in Load
        ' or Friend_Index_034_Control.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop

        ' Stopping the timer cancels a pending tick from an earlier drop, and the shared drop
        ' state is reset before the new paths are scanned.
        Friend_Drop_Timer_034.Stop()
        Friend_Drop_Timer_034.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            For Each path As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
                ' Directories are recorded as "P" and files as "F". A path that is neither is
                ' skipped without being counted.
                If System.IO.Directory.Exists(path) = True Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = path
                ElseIf System.IO.File.Exists(path) = True Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = path
                End If
                ' The scan stops at the second valid path and sets the status to "O". For example,
                ' if three files are dropped, the count reaches 2 on the second file and the third
                ' is never checked.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' The real work is deferred to a one-shot 500 ms timer, so the drop event returns before
        ' the index is rebuilt.
        Friend_Drop_Timer_034.Interval = 500
        Friend_Drop_Timer_034.Enabled = True

    End Sub

    ''' <summary>
    ''' Stopping the timer first makes each drop produce a single tick.
    ''' </summary>
    Private Sub Friend_Drop_Timer_034_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_034.Tick
        Friend_Drop_Timer_034.Stop()
        Friend_Drop_Timer_034.Enabled = False

        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first dropped path becomes an index entry even
            ' when two were recorded.
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path

                ' dtIndex_Param carries the entry into Friend_Module_New_Index_Make and
                ' Friend_Module_New_Index_Button_Make and is read back afterwards, so these three
                ' steps must stay in this order.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()

                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The new entry replaces this form's record. Anchor "A" is kept, and any other anchor
            ' value becomes "N".
            Select Case dtIndex(dtIndex_Form_034_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_034_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_034_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_034_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_034_Entry - 1).Anchor = "N"
            End Select

            ' The maintenance form is asked to close its index once the record has been replaced.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

        Else
            dtShort_Msg_Top = Me.Top
            ' When no existing file or folder was dropped, the warning is placed 36 pixels from
            ' the form's left edge instead of past its right edge.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub

End Class
