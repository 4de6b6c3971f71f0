' Drives one index tab window bound to slot dtIndex_Form_024_Entry of the shared dtIndex array and
' slot 24 of dtButton_Index, drawing its label, colors and icon from those records and the shared
' option settings. Load and Friend_Index_024_Control read the shared command dtIndex_Form_024_Mode
' to open the tab at its stored width, collapse it to 24 pixels, highlight, redraw, click or close
' it, and write the resulting state back into the record's Mode. Behaviour splits on
' dtIndex_Form_Proc_Mode: in "Menu" a click launches the entry's target and collapses the tab,
' while in "Mente" a click toggles its check mark, a right click opens the update dialog and file
' drops register a new entry. A drop only records paths and arms a 500 ms timer, and the timer's
' Tick builds the new record and replaces the slot. Warnings go out through the shared dtShort_Msg
' fields, which Friend_Short_Msg_Form reads.
Option Explicit On
Option Infer Off

Public Class Friend_Index_024_Form
    ''' <summary>
    ''' Fixed 1-based slot number of this form's label record in dtButton_Index, so Load reads
    ''' element 23.
    ''' </summary>
    Private ptButton_Entry As Short = 24
    ''' <summary>
    ''' Working label record taken from dtButton_Index at load; Friend_Image_SetUP builds the button
    ''' text from its Button_01 to Button_04 fields, and the update dialog can replace it.
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    ''' <summary>
    ''' Sizes and colors the form from its index record, draws its content, then applies the
    ''' start-up command, either opening the tab or collapsing it to 24 pixels.
    ''' </summary>
    Private Sub Friend_Index_024_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' The entry number is 1-based, so entry 5 reads position and size from dtIndex(4).
        Me.Top = dtIndex(dtIndex_Form_024_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_024_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_024_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_024_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_024_Proc"
        ' Must be assigned before Friend_Image_SetUP, which builds the button text from this
        ' record.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Call Friend_Image_SetUP()
        ' Only "O" and "C" are handled at load; any other command leaves the form at its stored
        ' width without touching the record's Mode.
        Select Case dtIndex_Form_024_Mode
            Case "O"
                Select Case dtIndex(dtIndex_Form_024_Entry - 1).Status
                    ' "N" and "Z" slots follow the process mode, while every other status simply
                    ' opens.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            ' In Menu mode drops are refused, and dtOption_Select_49 decides
                            ' whether the slot starts open (0) or collapsed (1); other values
                            ' leave Mode as it was.
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_024_Entry - 1).Mode = "O"
                                    Case 1
                                        ' Collapsing narrows the form to 24 pixels and records
                                        ' "C", which the hover and image-button handlers check
                                        ' before reopening it.
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_024_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode only an "N" slot accepts file drops, and the tab
                                ' always starts open.
                                If dtIndex(dtIndex_Form_024_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_024_Entry - 1).Mode = "O"
                            Case Else

                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_024_Entry - 1).Mode = "O"
                End Select
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_024_Entry - 1).Mode = "C"
        End Select
    End Sub

    ''' <summary>
    ''' Called after the caller has set dtIndex_Form_024_Mode; it first restores position and size
    ''' from the record, then applies that command.
    ''' </summary>
    Public Sub Friend_Index_024_Control()
        Me.Top = dtIndex(dtIndex_Form_024_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_024_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_024_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_024_Entry - 1).Height
        Select Case dtIndex_Form_024_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_024_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_024_Entry - 1).Status
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(dtIndex_Form_024_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        ' Same open-or-collapse choice as at load, driven by the process mode and
                        ' dtOption_Select_49.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_024_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_024_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_024_Entry - 1).Mode = "O"
                            Case Else

                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_024_Entry - 1).Mode = "O"
                End Select
            ' "S" only switches to the selection colors; the "R" command redraws through
            ' Friend_Image_SetUP, which puts the record's own colors back.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_024_Entry - 1).Mode = "C"
            ' "E" marks the tab open and then simulates a click, so the Click handler runs now; in
            ' Menu mode that launches the target and collapses the tab to "C" again.
            Case "E"
                dtIndex(dtIndex_Form_024_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' "T" records its Mode before the form closes and disposes itself, so the shared
            ' record shows this window has ended.
            Case "T"
                dtIndex(dtIndex_Form_024_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            ' "P" and "Q" take no action beyond the position and size restore above.
            Case "P", "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds fonts, text, colors and icon from the current record; Load, the "R" command and the
    ''' Mente click all call it so the display follows the record.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptImage_No, ptFont_No As Integer
        Dim ptButton_Font As Font = Me.Friend_Index_Button.Font
        Dim ptImage_Font As Font = Me.Friend_Index_Image_Button.Font
        ' dtOption_Select_25 picks 9, 9.5 or 10 point bold; any other value is written back to the
        ' shared option as 0 and drawn at 9 point.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9.0, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 10.0, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9.0, FontStyle.Bold)
        End Select
        Me.Friend_Index_Image_Button.Font = New Font(ptImage_Font.FontFamily, 5.25)
        ' The old fonts are disposed only once the controls hold the new ones; the identity check
        ' keeps a font still in use from being disposed.
        If ptButton_Font IsNot Me.Friend_Index_Button.Font Then ptButton_Font.Dispose()
        If ptImage_Font IsNot Me.Friend_Index_Image_Button.Font Then ptImage_Font.Dispose()
        ' "A", "D" and "H" slots draw from the label record, "N" and "Z" from the shared
        ' dtIndex_Not_Use settings; any other status changes only the anchor color below.
        Select Case dtIndex(dtIndex_Form_024_Entry - 1).Status
            Case "A", "D", "H"
                ' Every type starts with Button_01 and Button_02 on two lines; "S" stops there,
                ' while "M" adds Button_04 when Fuka_Line is "Y", or Button_03 when Fuka_Line is
                ' "N" and Comment_Line is "Y".
                Select Case dtIndex(dtIndex_Form_024_Entry - 1).Index_Type
                    Case "S"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                    Case "M"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_024_Entry - 1).Fuka_Line
                            Case "N"
                                If dtIndex(dtIndex_Form_024_Entry - 1).Comment_Line = "Y" Then
                                    Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                                End If
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End Select
                    ' "L" and "X" can add both extra lines, Button_04 before Button_03; with
                    ' Fuka_Line "Y" and Comment_Line "Y" the text reads 01, 02, 04, 03 on four
                    ' lines.
                    Case "L"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_024_Entry - 1).Fuka_Line = "Y" Then
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End If
                        If dtIndex(dtIndex_Form_024_Entry - 1).Comment_Line = "Y" Then
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                        End If
                    Case "X"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_024_Entry - 1).Fuka_Line = "Y" Then
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End If
                        If dtIndex(dtIndex_Form_024_Entry - 1).Comment_Line = "Y" Then
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                        End If
                End Select
                Select Case dtIndex(dtIndex_Form_024_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" picks colors by the entry's ID, "S" reads them from the
                        ' dtIndex_Color palette, and any other Color_Mode leaves the current
                        ' colors unchanged.
                        Select Case dtIndex(dtIndex_Form_024_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_024_Entry - 1).ID
                                    Case "F", "W"
                                        Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "C", "L", "U"
                                        Me.Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Me.Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                ' Palette numbers are 1-based and 0 keeps the current color;
                                ' Color_B_No 3 builds the back color from dtIndex_Color(2)'s
                                ' alpha, red, green and blue.
                                If dtIndex(dtIndex_Form_024_Entry - 1).Color_B_No > 0 Then
                                    ptFont_No = dtIndex(dtIndex_Form_024_Entry - 1).Color_B_No
                                    Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptFont_No - 1).Color_A_No, dtIndex_Color(ptFont_No - 1).Color_R_No, dtIndex_Color(ptFont_No - 1).Color_G_No, dtIndex_Color(ptFont_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_024_Entry - 1).Color_F_No > 0 Then
                                    ptFont_No = dtIndex(dtIndex_Form_024_Entry - 1).Color_F_No
                                    Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptFont_No - 1).Color_A_No, dtIndex_Color(ptFont_No - 1).Color_R_No, dtIndex_Color(ptFont_No - 1).Color_G_No, dtIndex_Color(ptFont_No - 1).Color_B_No)
                                End If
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
                ' Icon priority: a checked entry shows ImageList image 9, then a "D" status shows
                ' image 7, and otherwise Image_ID picks one of four 1-based icon tables, so
                ' Image_ID "F" with Image_Number 1 reads dtIcon_Folder(0).
                ptImage_No = dtIndex(dtIndex_Form_024_Entry - 1).Image_Number
                If dtIndex(dtIndex_Form_024_Entry - 1).Check = "C" Then
                    Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                ElseIf dtIndex(dtIndex_Form_024_Entry - 1).Status = "D" Then
                    Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                Else
                    Select Case dtIndex(dtIndex_Form_024_Entry - 1).Image_ID
                        Case "A"
                            Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_No - 1).Image
                        Case "F"
                            Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_No - 1).Image
                        Case "I"
                            Me.Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_No - 1).Image
                        Case "P"
                            Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_No - 1).Image
                        Case Else
                            Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                    End Select
                End If
            ' "N" slots take text, colors, icon and text alignment from the shared dtIndex_Not_Use
            ' settings, with a checked slot still showing image 9.
            Case "N"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Me.Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                If dtIndex(dtIndex_Form_024_Entry - 1).Check = "C" Then
                    Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                ElseIf dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                    Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                Else
                    Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                End If
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
            ' "Z" slots match "N" except that they use the delete colors.
            Case "Z"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                If dtIndex(dtIndex_Form_024_Entry - 1).Check = "C" Then
                    Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                ElseIf dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                    Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                Else
                    Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                End If
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
        End Select
        ' The anchor flag shows only through the image button's background, gray for "A" and black
        ' otherwise.
        If dtIndex(dtIndex_Form_024_Entry - 1).Anchor = "A" Then
            Me.Friend_Index_Image_Button.BackColor = Color.Gray
        Else
            Me.Friend_Index_Image_Button.BackColor = Color.Black
        End If
        ' Cleared on every redraw so that the image button shows only its background image and
        ' color.
        Me.Friend_Index_Image_Button.Text = ""
    End Sub

    ''' <summary>
    ''' Shared by both buttons and the form itself; in Menu mode hovering reopens a tab to its
    ''' stored width, except for "N" and "Z" slots, and Mente mode ignores it.
    ''' </summary>
    Private Sub Friend_Index_024_Form_MouseEnter(sender As Object, e As EventArgs) Handles Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter, MyBase.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If (dtIndex(dtIndex_Form_024_Entry - 1).Status = "N") Or (dtIndex(dtIndex_Form_024_Entry - 1).Status = "Z") Then

                Else
                    Me.Width = dtIndex(dtIndex_Form_024_Entry - 1).Width
                    dtIndex(dtIndex_Form_024_Entry - 1).Mode = "O"
                End If
            Case "Mente"

        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the mode handler runs, so it ignores further clicks
        ' until that handler returns.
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
    ''' Dispatches on Status, then on ID; each successful launch stores the path in
    ''' dtHistory_Add_Path for the history update, each failed one shows a warning at the form's
    ''' right edge, and every case ends by collapsing the tab.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim ptSI As New ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_024_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_024_Entry - 1).ID
                    Case "F", "W"
                        ' With dtOption_Select_29 at 0 a folder opens in Friend_of_Filer.exe from
                        ' dcProgram_Home_Dir; the folder is saved to the registry before the start
                        ' because the arguments carry only "1 REG". Any other value opens it in
                        ' Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_024_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                ptSI.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ptSI.Arguments = "1 REG"
                                Try
                                    Process.Start(ptSI)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_024_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_024_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_024_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' ID "C" starts the control panel, and nothing is added to the history.
                    Case "C"
                        Try
                            Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbNewLine & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For "L" and "U" the stored path is started directly, leaving the choice of
                    ' handler to the shell.
                    Case "L", "U"
                        Try
                            Process.Start(dtIndex(dtIndex_Form_024_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_024_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' With Image_ID "P" the program stored in dtParg_Icon opens the entry's path,
                    ' which is wrapped in quotes so a path with spaces arrives as one argument;
                    ' other Image_IDs pass the path to Explorer.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_024_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_024_Entry - 1).Image_Number
                                ptSI.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptSI.Arguments = """" & dtIndex(dtIndex_Form_024_Entry - 1).Path & """"
                                Try
                                    Process.Start(ptSI)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_024_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_024_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_024_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' "D", "N" and "Z" entries launch nothing and only show a 300-pixel-wide warning.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Reached after every status, including failed launches: the tab collapses and
        ' Friend_Menu_Form is asked to close the index.
        Me.Width = 24
        dtIndex(dtIndex_Form_024_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space, then redraws so the icon switches between
    ''' ImageList image 9 and the entry's normal icon.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_024_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_024_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_024_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' In Menu mode the image button flips the tab between its stored width ("O") and the 24-pixel
    ''' strip ("C"); in Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_024_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_024_Entry - 1).Width
                    dtIndex(dtIndex_Form_024_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_024_Entry - 1).Mode = "C"
                End If
            Case "Mente"

        End Select
    End Sub

    ''' <summary>
    ''' Only the right button acts: in Menu mode it opens the property window for any slot except
    ''' "N" and "Z", and in Mente mode it starts maintenance.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_024_Entry - 1).Status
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
    ''' "N" and "Z" slots are refused with a warning; otherwise the form's position, the record and
    ''' the label record are handed over through shared fields, and they are copied back only when
    ''' the dialog returns "N".
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If (dtIndex(dtIndex_Form_024_Entry - 1).Status = "N") Or (dtIndex(dtIndex_Form_024_Entry - 1).Status = "Z") Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbNewLine & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_024_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' ShowDialog blocks until the dialog closes, so dtUpdate_Form_Return is read only
            ' after the dialog has set it; disposing the default instance makes the next reference
            ' create a fresh form.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_024_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                ' The updated record and label are already stored, and Folder_Mente_Form is then
                ' asked to close the index.
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the record into dtIndex_Property and shows the property window without waiting for it
    ''' to close.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        dtIndex_Property = dtIndex(dtIndex_Form_024_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub

    ''' <summary>
    ''' The Copy effect is offered only for file lists; any other data keeps the effect at None, so
    ''' no drop follows.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Stops any pending timer so that a repeated drop restarts the 500 ms wait, resets the shared
    ''' drop counters and records the existing paths; a path that is neither a folder nor a file is
    ''' skipped.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        Dim ptFile As String

        Me.Friend_Drop_Timer_024.Stop()
        Me.Friend_Drop_Timer_024.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            For Each ptFile In CType(e.Data.GetData(DataFormats.FileDrop), String())
                If IO.Directory.Exists(ptFile) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFile
                ElseIf IO.File.Exists(ptFile) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFile
                End If
                ' Recording stops at the second usable path, which also sets status "O"; dropping
                ' a folder and two files fills dtDrop_Path(0) and (1) and leaves a count of 2.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' The timer is armed whatever the outcome, and its Tick decides between registering and
        ' warning once this drop event has returned.
        Me.Friend_Drop_Timer_024.Interval = 500
        Me.Friend_Drop_Timer_024.Enabled = True
    End Sub

    ''' <summary>
    ''' One-shot handler: it stops the timer first, so each drop leads to a single registration
    ''' attempt.
    ''' </summary>
    Private Sub Friend_Drop_Timer_024_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_024.Tick
        Me.Friend_Drop_Timer_024.Stop()
        Me.Friend_Drop_Timer_024.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only dtDrop_Path(0) is registered even when two paths
            ' were recorded.
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' dtIndex_Param carries the drop record into the two Make routines and is copied
                ' back afterwards, so whatever they leave in it becomes the element of
                ' dtIndex_Drop.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' Assigning the new record replaces every field, so the anchor is set again: "A" is
            ' kept, and any other value becomes "N".
            If dtIndex(dtIndex_Form_024_Entry - 1).Anchor = "A" Then
                dtIndex(dtIndex_Form_024_Entry - 1) = dtIndex_Drop(0)
                dtIndex(dtIndex_Form_024_Entry - 1).Anchor = "A"
            Else
                dtIndex(dtIndex_Form_024_Entry - 1) = dtIndex_Drop(0)
                dtIndex(dtIndex_Form_024_Entry - 1).Anchor = "N"
            End If
            ' Asks Folder_Mente_Form to close the index once the slot holds the new entry.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' No usable path was recorded, so the warning is shown 36 pixels right of the form's
            ' left edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
