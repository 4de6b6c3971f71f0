''' <summary>
''' Shows one index entry as a narrow strip-form that opens to its stored width or collapses to 24
''' pixels, drawing its caption, colours and icon from the shared record
''' dtIndex(dtIndex_Form_033_Entry - 1) and the button record dtButton_Index(32). Load and
''' Friend_Index_033_Control both copy the record's position and size onto the form, call
''' Friend_Image_SetUP to paint the two buttons, and write the resulting open or closed state back
''' into the record's Mode field for other forms to read. The shared dtIndex_Form_Proc_Mode picks
''' the behaviour: in "Menu" a click launches the stored path and collapses the form, while in
''' "Mente" a click toggles the entry's check mark and a right-click opens the update dialog. File
''' drops onto an unused entry are collected by the drop handler and registered 500 ms later by the
''' timer tick, which replaces this entry's record with the new one. Every change that alters entry
''' data ends by calling Friend_Public_Sub_Index_Close_Reqest on the menu or maintenance form.
''' </summary>
Public Class Friend_Index_033_Form
    ''' <summary>
    ''' One-based slot of this form's caption record in dtButton_Index, so 33 selects element 32.
    ''' </summary>
    Dim ptButton_Entry As Short = 33
    ''' <summary>
    ''' Button record whose lines Button_01 to Button_04 make up the caption; the maintenance dialog
    ''' can replace it.
    ''' </summary>
    Dim ptButton_Index As Dummy_Button
    ''' <summary>
    ''' Takes geometry from the entry record, paints the buttons, then decides between open and
    ''' collapsed from the requested mode, the entry status and the process mode.
    ''' </summary>
    Private Sub Friend_Index_033_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        ' All four geometry values come from the entry record, so the form opens at its stored
        ' width before any collapse below narrows it.
        Top = dtIndex(dtIndex_Form_033_Entry - 1).Top
        Left = dtIndex(dtIndex_Form_033_Entry - 1).Left
        Width = dtIndex(dtIndex_Form_033_Entry - 1).Width
        Height = dtIndex(dtIndex_Form_033_Entry - 1).Height
        Text = "Friend of Shortcut_Index_033_Proc"

        ' Must run before Friend_Image_SetUP, which reads this record's caption lines for used
        ' entries.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Friend_Image_SetUP()

        ' A mode other than "C" or "O" skips the whole block, so the form stays at its stored
        ' width and the record's Mode is left as it was.
        Select Case dtIndex_Form_033_Mode
            Case "C"
                Width = 24
                dtIndex(dtIndex_Form_033_Entry - 1).Mode = "C"

            Case "O"
                ' Status "N" and "Z" entries get the special handling below; every other status
                ' simply opens.
                Select Case dtIndex(dtIndex_Form_033_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                ' The option decides whether unused entries start open (0) or
                                ' collapsed (1); any other value leaves the form at full width
                                ' without updating Mode.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_033_Entry - 1).Mode = "O"
                                    Case 1
                                        Width = 24
                                        dtIndex(dtIndex_Form_033_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In maintenance mode only an "N" entry takes dropped files; a "Z"
                                ' entry refuses them.
                                If dtIndex(dtIndex_Form_033_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_033_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_033_Entry - 1).Mode = "O"
                End Select
        End Select


    End Sub
    ''' <summary>
    ''' Called by other forms after they set dtIndex_Form_033_Mode to a one-letter command: "O"
    ''' reapply, "S" highlight, "R" repaint, "C" collapse, "E" open and click, "T" close.
    ''' </summary>
    Public Sub Friend_Index_033_Control()

        ' Runs for every command, so "S", "R", "P", "Q" and unknown commands also restore the
        ' stored width, even when the form was collapsed.
        Top = dtIndex(dtIndex_Form_033_Entry - 1).Top
        Left = dtIndex(dtIndex_Form_033_Entry - 1).Left
        Width = dtIndex(dtIndex_Form_033_Entry - 1).Width
        Height = dtIndex(dtIndex_Form_033_Entry - 1).Height

        ' Commands "P", "Q" and unknown letters do nothing beyond the geometry reset above.
        Select Case dtIndex_Form_033_Mode
            Case "O"
                Width = dtIndex(dtIndex_Form_033_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_033_Entry - 1).Status
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(dtIndex_Form_033_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        ' The inner Select only re-dispatches on the two process modes; any other
                        ' mode leaves Mode unchanged for an "N" or "Z" entry.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu", "Mente"
                                If dtIndex_Form_Proc_Mode = "Menu" Then
                                    ' Same option rule as Load: 0 keeps the entry open, 1 narrows
                                    ' it to 24 pixels and marks it collapsed.
                                    Select Case dtOption_Select_49
                                        Case 0
                                            dtIndex(dtIndex_Form_033_Entry - 1).Mode = "O"
                                        Case 1
                                            Width = 24
                                            dtIndex(dtIndex_Form_033_Entry - 1).Mode = "C"
                                    End Select
                                Else
                                    dtIndex(dtIndex_Form_033_Entry - 1).Mode = "O"
                                End If
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_033_Entry - 1).Mode = "O"
                End Select
            ' Only the selection colours are changed; the caption and icon stay as last painted.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' Rebuilds fonts, caption, colours and icon from the current record, for use after the
            ' record has been edited elsewhere.
            Case "R"
                Friend_Image_SetUP()
            Case "C"
                Width = 24
                dtIndex(dtIndex_Form_033_Entry - 1).Mode = "C"
            ' Mode is set to "O" before the click so the record reads open while
            ' Friend_Index_Button_Click runs; in Menu mode that handler ends by collapsing again.
            Case "E"
                dtIndex(dtIndex_Form_033_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Jumps past the Exit Sub to the close sequence at Proc_05.
                GoTo Proc_05
            Case "P"

            Case "Q"

            Case Else

        End Select
        ' Keeps every other command from falling through into the close sequence.
        Exit Sub

Proc_05:
        ' Mode "T" is written before Close and Dispose so the record shows the form as torn down
        ' once it is gone.
        dtIndex(dtIndex_Form_033_Entry - 1).Mode = "T"
        Close()
        Dispose()

    End Sub
    ''' <summary>
    ''' Paints both buttons from the entry record: font size, caption text, back and fore colours,
    ''' the icon and the icon button's background.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim ptColor_No01 As Integer

        Dim ptFont_001 As Font = Friend_Index_Button.Font
        Dim ptFont_002 As Font = Friend_Index_Image_Button.Font
        ' Option 0, 1 and 2 give 9, 9.5 and 10 point bold; any other value is reset to 0 in the
        ' shared option and drawn at 9 points.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptFont_001.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptFont_001.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptFont_001.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptFont_001.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The icon button's font is set to a fixed 5.25 points regardless of the option.
        Friend_Index_Image_Button.Font = New Font(ptFont_002.FontFamily, 5.25)
        ' The old Font objects are disposed only when they were actually replaced, so a font still
        ' attached to a button is never disposed.
        If ptFont_001 IsNot Friend_Index_Button.Font Then ptFont_001.Dispose()
        If ptFont_002 IsNot Friend_Index_Image_Button.Font Then ptFont_002.Dispose()
        ' Status "A", "D" and "H" draw from the entry's own data, "N" and "Z" from the
        ' dtIndex_Not_Use template; any other status leaves caption, colours and icon unchanged.
        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(dtIndex_Form_033_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    ' Type "M" adds at most one extra line: Button_04 when Fuka_Line is "Y",
                    ' otherwise Button_03 when Comment_Line is "Y"; types "L" and "X" can add
                    ' both, Button_04 first.
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_033_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select
                ' Only status "A" colours depend on the entry itself; "H" and "D" use the fixed
                ' hold and delete colours.
                Select Case dtIndex(dtIndex_Form_033_Entry - 1).Status
                    Case "A"
                        ' Colour mode "N" picks colours from the entry ID ("F"/"W", "C"/"L"/"U",
                        ' or anything else); mode "S" takes them from the dtIndex_Color palette,
                        ' and any other mode keeps the current colours.
                        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_033_Entry - 1).ID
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
                                ' Palette numbers are one-based and zero means keep the current
                                ' colour; for example Color_B_No 3 takes alpha, red, green and
                                ' blue from dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_033_Entry - 1).Color_B_No > 0 Then
                                    ptColor_No01 = CInt(dtIndex(dtIndex_Form_033_Entry - 1).Color_B_No)
                                    Friend_Index_Button.BackColor = Color.FromArgb(
                                                                dtIndex_Color(ptColor_No01 - 1).Color_A_No,
                                                                dtIndex_Color(ptColor_No01 - 1).Color_R_No,
                                                                dtIndex_Color(ptColor_No01 - 1).Color_G_No,
                                                                dtIndex_Color(ptColor_No01 - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_033_Entry - 1).Color_F_No > 0 Then
                                    ptColor_No01 = CInt(dtIndex(dtIndex_Form_033_Entry - 1).Color_F_No)
                                    Friend_Index_Button.ForeColor = Color.FromArgb(
                                                                dtIndex_Color(ptColor_No01 - 1).Color_A_No,
                                                                dtIndex_Color(ptColor_No01 - 1).Color_R_No,
                                                                dtIndex_Color(ptColor_No01 - 1).Color_G_No,
                                                                dtIndex_Color(ptColor_No01 - 1).Color_B_No)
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
                ' Image_Number is one-based into whichever icon table Image_ID selects, so a
                ' number of 5 reads element 4.
                Dim ptNumber As Integer = dtIndex(dtIndex_Form_033_Entry - 1).Image_Number
                ' A checked entry shows image 9 of the main form's image list ahead of everything
                ' else, and a deleted entry shows image 7 ahead of its own icon.
                Select Case dtIndex(dtIndex_Form_033_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_033_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptNumber - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptNumber - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptNumber - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptNumber - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' Unused entries take caption, colours, icon and alignment from the dtIndex_Not_Use
            ' template; "Z" differs only in using the delete colours.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_033_Entry - 1).Check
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
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_033_Entry - 1).Check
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
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
        End Select
        ' The icon button's background shows the anchor state: gray for Anchor "A", black
        ' otherwise.
        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' The icon button shows only its background image, never text.
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' In Menu mode, hovering over the form or either button opens a used entry to its stored
    ''' width; "N" and "Z" entries and Mente mode stay as they are.
    ''' </summary>
    Private Sub Friend_Index_033_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_033_Entry - 1).Status = "N" Or
                        dtIndex(dtIndex_Form_033_Entry - 1).Status = "Z" Then
                Else
                    Width = dtIndex(dtIndex_Form_033_Entry - 1).Width
                    dtIndex(dtIndex_Form_033_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select

    End Sub
    ''' <summary>
    ''' Dispatches a caption click by process mode; any other mode does nothing apart from the
    ''' disable and re-enable.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        ' The button is kept disabled until the launch or check toggle below has finished, so it
        ' cannot take another click during that time.
        Friend_Index_Button.Enabled = False

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Friend_Index_Button_Click_Proc_Mente()
        End Select

        Friend_Index_Button.Enabled = True

    End Sub
    ''' <summary>
    ''' Launches whatever the entry points to, according to status and ID, warns when launching
    ''' fails or the entry is deleted or unused, then always collapses the form and asks the menu
    ''' form to close the index.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Dim ptProcess_Info As New System.Diagnostics.ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Status
            ' Held ("H") entries launch exactly like active ("A") ones; only their colours differ.
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_033_Entry - 1).ID
                    Case "F", "W"
                        ' Folders open in the program's own filer when option 29 is 0 and in
                        ' Explorer otherwise.
                        Select Case dtOption_Select_29
                            Case 0
                                ' The folder path is stored in a shared option and saved through
                                ' the registry module before the filer starts, and the filer is
                                ' passed "1 REG" instead of the path.
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_033_Entry - 1).Path
                                Friend_Module_Registry_Sub_Folder_Save()
                                ptProcess_Info.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ptProcess_Info.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(ptProcess_Info)
                                    ' History is updated only after Process.Start returns without
                                    ' throwing, so a failed launch never adds the path to history.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_033_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' The warning is placed level with this form's top and just
                                    ' past its right edge, at Left + Width.
                                    dtShort_Msg_Top = Top
                                    dtShort_Msg_Left = Left + Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_033_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_033_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Top
                                    dtShort_Msg_Left = Left + Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' The control panel launch takes no path and adds nothing to history.
                    Case "C"
                        Try
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Top
                            dtShort_Msg_Left = Left + Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf &
                                          "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' IDs "L" and "U" hand the stored path straight to Process.Start, so the shell
                    ' opens it with its associated program.
                    Case "L", "U"
                        Try
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_033_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_033_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Top
                            dtShort_Msg_Left = Left + Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' An ID not listed here matches no case, so nothing is launched and the form
                    ' still collapses below.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_033_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_033_Entry - 1).Image_Number
                                ' With Image_ID "P" the icon number also selects the program to
                                ' run from dtParg_Icon, and that index is left in the shared
                                ' dtParg_Icon_Entry.
                                ptProcess_Info.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ' The path is wrapped in double quotes so a path containing spaces
                                ' reaches the program as one argument.
                                ptProcess_Info.Arguments = """" & dtIndex(dtIndex_Form_033_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(ptProcess_Info)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_033_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Top
                                    dtShort_Msg_Left = Left + Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_033_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_033_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Top
                                    dtShort_Msg_Left = Left + Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' Deleted entries only show a warning; nothing is launched.
            Case "D"
                dtShort_Msg_Top = Top
                dtShort_Msg_Left = Left + Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Top
                dtShort_Msg_Left = Left + Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                              "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached for every status, whether or not a launch was attempted or succeeded.
        Width = 24
        dtIndex(dtIndex_Form_033_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles the check mark between "C" and a single space and repaints, so the icon switches to
    ''' or from image 9.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()

        If dtIndex(dtIndex_Form_033_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_033_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_033_Entry - 1).Check = "C"
        End If
        Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' In Menu mode the icon button toggles between the stored width with Mode "O" and 24 pixels
    ''' with Mode "C"; in Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_033_Entry - 1).Mode = "C" Then
                    Width = dtIndex(dtIndex_Form_033_Entry - 1).Width
                    dtIndex(dtIndex_Form_033_Entry - 1).Mode = "O"
                Else
                    Width = 24
                    dtIndex(dtIndex_Form_033_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select

    End Sub

    ''' <summary>
    ''' Right-click opens the property window for a used entry in Menu mode and the maintenance
    ''' dialog in Mente mode; other buttons and modes are ignored.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = MouseButtons.Right Then

            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_033_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Opens the modal update dialog for this entry and stores the edited record and caption back
    ''' only when the dialog reports "N".
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        ' Unused entries ("N" or "Z") cannot be edited; a warning is shown and the dialog is not
        ' opened.
        If dtIndex(dtIndex_Form_033_Entry - 1).Status = "N" Or
                dtIndex(dtIndex_Form_033_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Top
            dtShort_Msg_Left = Left + Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf &
                          "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub

        End If
        ' The dialog positions itself from these shared caller coordinates and reads and writes
        ' the entry through dtIndex_Update and dtButton_Edit.
        dtUpdate_Form_Call_Top = Top
        dtUpdate_Form_Call_Left = Left
        dtUpdate_Form_Call_Width = Width
        dtIndex_Update = dtIndex(dtIndex_Form_033_Entry - 1)
        dtButton_Edit = ptButton_Index
        ' ShowDialog blocks until the dialog closes, so dtUpdate_Form_Return is already set when
        ' it is tested below.
        Friend_Mente_Index_Update_Form.ShowDialog()
        Friend_Mente_Index_Update_Form.Dispose()
        ' Any return value other than "N" discards the edit and leaves the record and caption
        ' untouched.
        If dtUpdate_Form_Return = "N" Then
            dtIndex(dtIndex_Form_033_Entry - 1) = dtIndex_Update
            ptButton_Index = dtButton_Edit
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        End If

    End Sub
    ''' <summary>
    ''' Hands the entry record to the property window through dtIndex_Property and shows it without
    ''' a modal wait.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()


        dtIndex_Property = dtIndex(dtIndex_Form_033_Entry - 1)
        Friend_Property_Messge_Form.Show()

    End Sub

    ''' <summary>
    ''' Only file-system drops are offered the copy effect; other data leaves the effect unchanged.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    ''' <summary>
    ''' Collects up to two existing dropped paths into dtDrop_Path, marking directories "P" and
    ''' files "F"; the registration itself runs from the timer tick.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop

        ' Stopping the timer first means a drop that arrives while a previous one is still pending
        ' replaces it, and the count restarts at zero.
        Friend_Drop_Timer_033.Stop()
        Friend_Drop_Timer_033.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim dataArray() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each data As String In dataArray
                ' Paths that are neither an existing directory nor an existing file are skipped
                ' and do not count.
                If System.IO.Directory.Exists(data) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = data
                ElseIf System.IO.File.Exists(data) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = data
                End If
                ' Collection stops at the second valid path and sets status "O"; for example,
                ' dropping a folder, a missing file, then two files records the folder as "P" and
                ' the first file as "F" and ignores the last.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If

        ' The new entry is built 500 ms later from the tick handler rather than inside this event,
        ' so the drop event returns as soon as the paths are collected.
        Friend_Drop_Timer_033.Interval = 500 'msec
        Friend_Drop_Timer_033.Enabled = True

    End Sub

    ''' <summary>
    ''' Builds a new index entry from the first collected path and makes it this form's entry, or
    ''' warns when nothing valid was dropped.
    ''' </summary>
    Private Sub Friend_Drop_Timer_033_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_033.Tick

        ' Stopped before anything else so the pending drop is handled once.
        Friend_Drop_Timer_033.Stop()
        Friend_Drop_Timer_033.Enabled = False

        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first collected path is registered even when
            ' two were recorded.
            dtDrop_Index_Use_Entry = 1
            Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' dtIndex_Param carries the drop record into the two module routines below and
                ' holds their result afterwards.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                '+++++++++++++++++++++++++++++++++++++++++++
                '　フォルダをホールドエントリに登録する
                '+++++++++++++++++++++++++++++++++++++++++++
                Friend_Module_New_Index_Make()
                '+++++++++++++++++++++++++++++++++++++++++++
                '　ホールドフォルダをＩデーターからボタンを作る
                '+++++++++++++++++++++++++++++++++++++++++++
                Friend_Module_New_Index_Button_Make()
                ' The record filled in by the module routines is copied back so dtIndex_Drop(0)
                ' holds the finished entry.
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The new record replaces this entry whole, so its Anchor is reset afterwards: "A" is
            ' kept and any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_033_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_033_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_033_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_033_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_033_Entry - 1).Anchor = "N"
            End Select
            ' The maintenance form is asked to close its index only after this entry's record has
            ' been replaced.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' This warning sits 36 pixels right of the form's left edge rather than at Left +
            ' Width.
            dtShort_Msg_Top = Top
            dtShort_Msg_Left = Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If

    End Sub

End Class
