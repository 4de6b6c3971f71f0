''' <summary>
''' Runs one index tab that is bound to element dtIndex_Form_015_Entry - 1 of the shared dtIndex
''' array and to record 15 of dtButton_Index. Load and Friend_Index_015_Control copy the tab's
''' position and size from that entry. Depending on dtIndex_Form_015_Mode and the global
''' dtIndex_Form_Proc_Mode ("Menu" or "Mente"), they either collapse the form to a 24-pixel strip or
''' open it to its stored width, and write the resulting Mode back into the entry.
''' Friend_Image_SetUP draws the entry's text, colors and icon onto the two buttons, and it runs
''' again after any change to the entry. In Menu mode a click on the main button launches the
''' registered target and then collapses the tab; in Mente mode a click toggles the Check flag, a
''' right-click opens the update dialog, and dropped files are gathered and committed after a 500 ms
''' timer.
''' </summary>
Public Class Friend_Index_015_Form
    ''' <summary>
    ''' One-based number of this form's record in dtButton_Index; Load turns the fixed 15 into
    ''' element 14.
    ''' </summary>
    Private ptButton_Entry As Short = 15
    ''' <summary>
    ''' Button record whose Button_01 to Button_04 fields supply the label lines in
    ''' Friend_Image_SetUP; it is replaced from dtButton_Edit after an edit is confirmed in the
    ''' update dialog.
    ''' </summary>
    Private ptButton_Index As Dummy_Button
    Private Sub Friend_Index_015_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' dtIndex_Form_015_Entry is one-based, so every access to the entry subtracts 1; a value
        ' of 0 would index -1 and raise an out-of-range exception.
        Me.Top = dtIndex(dtIndex_Form_015_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_015_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_015_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_015_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_015_Proc"
        ' This must be assigned before Friend_Image_SetUP runs, because that routine reads its
        ' text fields for the label.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Call Friend_Image_SetUP()
        ' Mode "C" narrows the form to 24 pixels and "O" keeps the stored width; any other mode
        ' value leaves the form at the geometry copied above and does not touch the entry's Mode.
        Select Case dtIndex_Form_015_Mode
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_015_Entry - 1).Mode = "C"
            Case "O"
                Select Case dtIndex(dtIndex_Form_015_Entry - 1).Status
                    Case "N", "Z"
                        ' Only unused entries ("N" or "Z") depend on the process mode; an entry
                        ' with any other status simply opens.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                ' dtOption_Select_49 sets the starting state of an unused tab in
                                ' Menu mode: 0 opens it and 1 collapses it. Any other value leaves
                                ' both the width and Mode as they were.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_015_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_015_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode only an "N" entry accepts file drops, so a blank
                                ' tab can be filled by dropping onto it; a "Z" entry is opened but
                                ' refuses drops.
                                If dtIndex(dtIndex_Form_015_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_015_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_015_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Public command entry point: callers set dtIndex_Form_015_Mode first, then call this method.
    ''' "O" refreshes, "S" highlights, "R" redraws, "C" collapses, "E" opens and clicks, and "T"
    ''' closes. The stored geometry is restored at the start of every command.
    ''' </summary>
    Public Sub Friend_Index_015_Control()
        Me.Top = dtIndex(dtIndex_Form_015_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_015_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_015_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_015_Entry - 1).Height
        Select Case dtIndex_Form_015_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_015_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_015_Entry - 1).Status
                    ' For unused entries the drop permission is recomputed on each refresh,
                    ' because the process mode may have changed since Load.
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(dtIndex_Form_015_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_015_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_015_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_015_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_015_Entry - 1).Mode = "O"
                End Select
            ' "S" only repaints the button in the selection colors and leaves Mode alone. A later
            ' "R" reruns Friend_Image_SetUP, which repaints the status colors for most entries and
            ' so clears the highlight.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_015_Entry - 1).Mode = "C"
            ' PerformClick runs the same Click handler as a user click. In Menu mode this launches
            ' the target and then collapses the tab again, so the "O" set here is short-lived.
            Case "E"
                dtIndex(dtIndex_Form_015_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' Mode "T" is stored before closing, so the shared entry records that this form no
            ' longer exists; Close and Dispose then release the window.
            Case "T"
                dtIndex(dtIndex_Form_015_Entry - 1).Mode = "T"
                Me.Close()
                MyBase.Dispose()
            Case "P", "Q"

        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the fonts, label text, colors, icon and icon background from the entry and
    ''' ptButton_Index. Load, the "R" command and the Mente click call it.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptColor As Integer
        Dim ptNo As Integer
        Dim ptFont_Button As Font = Friend_Index_Button.Font
        Dim ptFont_Image As Font = Friend_Index_Image_Button.Font
        ' dtOption_Select_25 selects a bold size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt.
        ' Any other value is reset to 0 in the shared option and the button gets 9 pt.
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
        Friend_Index_Image_Button.Font = New Font(ptFont_Image.FontFamily, 5.25)
        ' The earlier Font objects are released once the new ones are assigned; the identity test
        ' keeps a font that a control still holds from being disposed.
        If ptFont_Button IsNot Friend_Index_Button.Font Then ptFont_Button.Dispose()
        If ptFont_Image IsNot Friend_Index_Image_Button.Font Then ptFont_Image.Dispose()
        ' "A", "D" and "H" entries get their own text, colors and icon; "N" and "Z" show the
        ' shared dtIndex_Not_Use placeholder. Any other status leaves text, colors and icon as
        ' they were, and only the background step at the end runs.
        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Status
            Case "A", "D", "H"
                ' Every known Index_Type starts with Button_01 and Button_02 on two lines. An
                ' unknown type leaves the previous text in place.
                Select Case dtIndex(dtIndex_Form_015_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    ' "M" adds at most one more line: Button_04 when Fuka_Line is "Y", otherwise
                    ' Button_03 when Comment_Line is "Y".
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_015_Entry - 1).Comment_Line
                                    Case "N"

                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                    ' "L" and "X" can add both extra lines, Button_04 first and then Button_03.
                    ' For example, with Fuka_Line "Y" and Comment_Line "Y" the label reads
                    ' Button_01, Button_02, Button_04, Button_03.
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select
                Select Case dtIndex(dtIndex_Form_015_Entry - 1).Status
                    Case "A"
                        ' With Color_Mode "N" the colors come from the options by ID: "F"/"W" get
                        ' the folder colors, "C"/"L"/"U" get the shortcut-button colors, and all
                        ' other IDs get the file colors. With "S" they come from the custom table,
                        ' and any other Color_Mode leaves both colors unchanged.
                        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_015_Entry - 1).ID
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
                                ' Color numbers are one-based positions in dtIndex_Color, and 0
                                ' keeps the current color. For example, Color_B_No 3 builds the
                                ' back color from the A, R, G and B fields of dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_015_Entry - 1).Color_B_No > 0 Then
                                    ptNo = dtIndex(dtIndex_Form_015_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptNo - 1).Color_A_No, dtIndex_Color(ptNo - 1).Color_R_No, dtIndex_Color(ptNo - 1).Color_G_No, dtIndex_Color(ptNo - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_015_Entry - 1).Color_F_No > 0 Then
                                    ptNo = dtIndex(dtIndex_Form_015_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptNo - 1).Color_A_No, dtIndex_Color(ptNo - 1).Color_R_No, dtIndex_Color(ptNo - 1).Color_G_No, dtIndex_Color(ptNo - 1).Color_B_No)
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
                ' One-based position of the icon inside whichever table Image_ID names below.
                ptColor = dtIndex(dtIndex_Form_015_Entry - 1).Image_Number
                ' Icon priority: a checked entry always shows ImageList image 9, then a deleted
                ' entry shows image 7, and only after that does the entry's own icon apply.
                Select Case dtIndex(dtIndex_Form_015_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                ' Image_ID selects the table ("A", "F", "I" or "P"), and
                                ' Image_Number 1 reads element 0. An unrecognised Image_ID clears
                                ' the image.
                                Select Case dtIndex(dtIndex_Form_015_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptColor - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptColor - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptColor - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptColor - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' "N" takes its text and both colors from dtIndex_Not_Use; "Z" below uses the same
            ' text but the delete colors.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_015_Entry - 1).Check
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
                ' TextAlign is set only for the placeholder statuses. A tab that changes from "N"
                ' to a used status therefore keeps whatever alignment was last applied here.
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
                Select Case dtIndex(dtIndex_Form_015_Entry - 1).Check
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
        ' The anchor background is set on every call, whatever the status: gray for Anchor "A" and
        ' black otherwise.
        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""
    End Sub
    ''' <summary>
    ''' The handler is attached to the form and to both buttons, so entering any of them counts. In
    ''' Menu mode, hovering over a used tab reopens it to its stored width; unused tabs and Mente
    ''' mode ignore the hover.
    ''' </summary>
    Private Sub Friend_Index_015_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_015_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_015_Entry - 1).Status = "Z" Then

                Else
                    Me.Width = dtIndex(dtIndex_Form_015_Entry - 1).Width
                    dtIndex(dtIndex_Form_015_Entry - 1).Mode = "O"
                End If
            Case "Mente"

        End Select
    End Sub
    ''' <summary>
    ''' The button stays disabled while the mode-specific handler runs and is re-enabled only after
    ''' that handler returns.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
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
    ''' Launches the target according to Status and then ID; only "A" and "H" entries launch
    ''' anything. Whatever the outcome, the tab is then collapsed and the menu form is asked to
    ''' close its indices.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim ptStart_Info As New System.Diagnostics.ProcessStartInfo
        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_015_Entry - 1).ID
                    Case "F", "W"
                        ' For folders, dtOption_Select_29 chooses the opener. With 0, the path is
                        ' first stored in dtOption_Folder_01 and saved through the registry
                        ' module, and then Friend_of_Filer.exe is started from the program home
                        ' with "1 REG". Any other value opens the folder in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_015_Entry - 1).Path
                                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()
                                ptStart_Info.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ptStart_Info.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(ptStart_Info)
                                    ' The access history is updated only after Process.Start
                                    ' returns without an exception; a failed start skips the
                                    ' history and shows a warning instead.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_015_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Each warning is placed level with the tab and just past its
                                    ' right edge. For example, with Left 100 and Width 200 the
                                    ' message appears at x = 300.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                    "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_015_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_015_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                    "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case "C"
                        Try
                            ' The control panel entry starts control.exe and adds nothing to the
                            ' history.
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf &
                                            "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' "L" and "U" paths are passed straight to the shell, so the file association
                    ' or URL handler decides what opens.
                    Case "L", "U"
                        Try
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_015_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_015_Entry - 1).Path
                            Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                            "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For Image_ID "P", the program path stored in the selected dtParg_Icon
                        ' entry opens the index path as its argument. The quotes keep a path with
                        ' spaces as a single argument, and dtParg_Icon_Entry is left set in the
                        ' shared state.
                        Select Case dtIndex(dtIndex_Form_015_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_015_Entry - 1).Image_Number
                                ptStart_Info.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptStart_Info.Arguments = """" & dtIndex(dtIndex_Form_015_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(ptStart_Info)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_015_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                    "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_015_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_015_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                    "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry is not launched; only a warning is shown.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' The tab collapses after every Menu click, including failed and refused launches.
        Me.Width = 24
        dtIndex(dtIndex_Form_015_Entry - 1).Mode = "C"
        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        ' Toggles between "C" and a single space, so any value other than "C" becomes "C". The
        ' redraw that follows shows or removes ImageList image 9.
        If dtIndex(dtIndex_Form_015_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_015_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_015_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                ' In Menu mode the icon button toggles the tab between collapsed and its stored
                ' width; Mente mode ignores it.
                If dtIndex(dtIndex_Form_015_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_015_Entry - 1).Width
                    dtIndex(dtIndex_Form_015_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_015_Entry - 1).Mode = "C"
                End If
            Case "Mente"

        End Select
    End Sub
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button is handled. In Menu mode used entries open the property window,
        ' and in Mente mode every entry goes to the update routine, which rejects unused ones.
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_015_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        ' Unused entries cannot be edited and only produce a warning.
        If dtIndex(dtIndex_Form_015_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_015_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf &
                            "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            ' The dialog receives this tab's position and working copies of the entry and the
            ' button record through shared variables.
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_015_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' The default form instance is shown modally and then disposed, so the next access to
            ' it builds a new instance.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            ' The edited data is written back only when the dialog returns "N"; any other result
            ' leaves the entry and ptButton_Index untouched. The maintenance form is then asked to
            ' close its indices.
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_015_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' The entry is handed over through dtIndex_Property before the property form is shown
        ' without blocking.
        dtIndex_Property = dtIndex(dtIndex_Form_015_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' Only file-drop data is offered the Copy effect; any other data keeps the default effect,
        ' and the drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' Stopping the timer first means a second drop within 500 ms restarts the wait, so only
        ' the latest drop is committed.
        Call Friend_Drop_Timer_015.Stop()
        Friend_Drop_Timer_015.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim ptDrop_Files As String() = e.Data.GetData(DataFormats.FileDrop)
            For Each fls As String In ptDrop_Files
                ' Paths that are neither an existing directory nor an existing file are skipped.
                ' Directories are recorded as "P" and files as "F".
                If System.IO.Directory.Exists(fls) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = fls
                ElseIf System.IO.File.Exists(fls) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = fls
                End If
                ' The check runs after each path, so collection stops as soon as two usable paths
                ' are found. For example, dropping missing.txt, then DirA, then a.txt records DirA
                ' and a.txt and sets status "O".
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' The timer is restarted even when nothing usable was dropped, so the Tick handler is the
        ' one that reports an empty drop.
        Friend_Drop_Timer_015.Interval = 500
        Friend_Drop_Timer_015.Enabled = True
    End Sub
    Private Sub Friend_Drop_Timer_015_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_015.Tick
        ' The timer is stopped at once so it fires only once per drop.
        Call Friend_Drop_Timer_015.Stop()
        Friend_Drop_Timer_015.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first collected path is registered even when
            ' two were collected.
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' The new-index routines read and fill the shared dtIndex_Param, so the drop
                ' record is copied in before the calls and copied back after them.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The entry is replaced wholesale by the newly built index, but its anchor survives:
            ' "A" stays "A" and any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_015_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_015_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_015_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_015_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_015_Entry - 1).Anchor = "N"
            End Select
            ' After the entry is replaced, the maintenance form is asked to close its indices.
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            dtShort_Msg_Top = Me.Top
            ' This warning is offset a fixed 36 pixels from the tab's left edge instead of using
            ' its width.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
