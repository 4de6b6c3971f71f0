' Shows one shortcut index entry, dtIndex(dtIndex_Form_003_Entry - 1), as a narrow form with an
' image button and a text button, and acts on it in one of two shared modes: "Menu" launches the
' entry, "Mente" marks, edits or replaces it. Load sets geometry and texts, Friend_Image_SetUP
' draws the entry, and other forms drive the form by setting dtIndex_Form_003_Mode and calling
' Friend_Index_003_Control. Width 24 with Mode "C" is the shrunk state; the stored Width with Mode
' "O" is the open state. Files dropped on the text button are collected first, then turned into a
' new entry by a 500 ms timer.
Imports System.IO

Public Class Friend_Index_003_Form
    '
    Dim ptButton_Entry As Short = 3
    ''' <summary>
    ''' This form's button text set. Friend_Image_SetUP builds the button caption from it, and the
    ''' Mente edit dialog can replace it.
    ''' </summary>
    Dim ptButton_Index As Friend_Module_Table.Dummy_Button
    ''' <summary>
    ''' Every dtIndex access below subtracts 1 because dtIndex_Form_003_Entry is 1-based; for
    ''' example, entry 3 reads dtIndex(2). Position and size come from the stored entry, and the
    ''' mode branch may then shrink the width.
    ''' </summary>
    Private Sub Friend_Index_003_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        '*** Form Config
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(dtIndex_Form_003_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_003_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_003_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_003_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_003_Proc"
        '
        '*** Button_Param Config
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        '
        '*** Image Set UP
        Call Friend_Image_SetUP()
        '
        '***
        Select Case dtIndex_Form_003_Mode
            ' Mode "C" shrinks the form to a 24-pixel strip and records the shrunk state on the
            ' entry.
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_003_Entry - 1).Mode = "C"
            ' In open mode, only entries with status "N" or "Z" get special handling; every other
            ' status simply opens.
            Case "O"
                Select Case dtIndex(dtIndex_Form_003_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            ' In Menu mode the entry never accepts drops. dtOption_Select_49 picks
                            ' open (0) or shrunk (1); any other value leaves the width at the
                            ' stored size and Mode unchanged.
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_003_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_003_Entry - 1).Mode = "C"
                                End Select
                            ' In Mente mode only an "N" entry accepts file drops; a "Z" entry
                            ' refuses them. In both cases the entry opens.
                            Case "Mente"
                                If dtIndex(dtIndex_Form_003_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_003_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_003_Entry - 1).Mode = "O"
                End Select
        End Select
        '
    End Sub
    ''' <summary>
    ''' Called from outside after dtIndex_Form_003_Mode is set, to apply that command to this form.
    ''' The stored geometry is restored first, so commands that change nothing else ("P", "Q") still
    ''' put the form back to its stored place and size.
    ''' </summary>
    Public Sub Friend_Index_003_Control()

        '
        Me.Top = dtIndex(dtIndex_Form_003_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_003_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_003_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_003_Entry - 1).Height
        '
        Select Case dtIndex_Form_003_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_003_Entry - 1).Width
                ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                Select Case dtIndex(dtIndex_Form_003_Entry - 1).Status
                    Case "N", "Z"
                        If dtIndex(dtIndex_Form_003_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_003_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_003_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_003_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_003_Entry - 1).Mode = "O"
                End Select
            ' "S" only recolours the text button with the selection colours. A later "R" redraws
            ' the entry and brings back its normal colours.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_003_Entry - 1).Mode = "C"
            ' "E" opens the entry and then fires a click. The click handler runs the Menu or Mente
            ' action according to dtIndex_Form_Proc_Mode; in Menu mode that action shrinks the
            ' form again.
            Case "E"
                dtIndex(dtIndex_Form_003_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' "T" records Mode "T" on the entry before the form is closed and disposed, so the
            ' entry shows it no longer has a live form.
            Case "T"
                dtIndex(dtIndex_Form_003_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            Case "P", "Q"
        End Select
    End Sub
    ''' <summary>
    ''' Draws the entry onto both buttons: font size, caption, colours, icon and the image button's
    ''' backdrop. Load, the "R" command and the Mente click each call it again after the entry data
    ''' or options change.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        '
        Dim i As Integer
        Dim ptFont As Font = Friend_Index_Button.Font
        ' dtOption_Select_25 picks a bold size of 9, 9.5 or 10. Any other value is reset to 0 in
        ' the shared option, so later calls take the 9-point case directly.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9, FontStyle.Bold)
        End Select
        '
        If ptFont IsNot Friend_Index_Button.Font Then ptFont.Dispose()
        ptFont = Friend_Index_Image_Button.Font
        Friend_Index_Image_Button.Font = New Font(ptFont.FontFamily, 5.25)
        If ptFont IsNot Friend_Index_Image_Button.Font Then ptFont.Dispose()
        '
        Select Case dtIndex(dtIndex_Form_003_Entry - 1).Status
            ' For used ("A"), held ("H") and deleted ("D") entries, the caption is built from
            ' ptButton_Index lines joined by vbNewLine; any other Index_Type keeps the previous
            ' caption.
            Case "A", "D", "H"
                Select Case dtIndex(dtIndex_Form_003_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                    ' For type "M", Fuka_Line "Y" adds only Button_04. Button_03 is added only
                    ' when Fuka_Line is "N" and Comment_Line is "Y", so the caption has at most
                    ' three lines.
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_003_Entry - 1).Fuka_Line
                            Case "N"
                                If dtIndex(dtIndex_Form_003_Entry - 1).Comment_Line = "Y" Then
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                                End If
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End Select
                    ' For type "L" the two extra lines can both appear, in the order Button_04
                    ' then Button_03; with both flags "Y" the caption reads 01, 02, 04, 03.
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_003_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End If
                        If dtIndex(dtIndex_Form_003_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                        End If
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_003_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End If
                        If dtIndex(dtIndex_Form_003_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                        End If
                End Select
                Select Case dtIndex(dtIndex_Form_003_Entry - 1).Status
                    Case "A"
                        ' Colour_Mode "N" colours by the entry ID through option colours. "S" uses
                        ' the entry's own colour numbers. Any other Colour_Mode leaves the button
                        ' colours as they were.
                        Select Case dtIndex(dtIndex_Form_003_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_003_Entry - 1).ID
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
                            ' Color_B_No and Color_F_No are 1-based indexes into dtIndex_Color,
                            ' and 0 means keep the current colour. For example, Color_B_No = 4
                            ' takes the A, R, G and B values of dtIndex_Color(3).
                            Case "S"
                                If dtIndex(dtIndex_Form_003_Entry - 1).Color_B_No > 0 Then
                                    i = dtIndex(dtIndex_Form_003_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(i - 1).Color_A_No, dtIndex_Color(i - 1).Color_R_No, dtIndex_Color(i - 1).Color_G_No, dtIndex_Color(i - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_003_Entry - 1).Color_F_No > 0 Then
                                    i = dtIndex(dtIndex_Form_003_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(i - 1).Color_A_No, dtIndex_Color(i - 1).Color_R_No, dtIndex_Color(i - 1).Color_G_No, dtIndex_Color(i - 1).Color_B_No)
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
                ' Image_Number is 1-based into whichever icon table Image_ID selects; a value of 0
                ' with a known Image_ID would index -1.
                i = dtIndex(dtIndex_Form_003_Entry - 1).Image_Number
                ' The checked state takes priority over everything else, and the deleted state
                ' comes next. Only an unchecked, non-deleted entry shows its own icon.
                If dtIndex(dtIndex_Form_003_Entry - 1).Check = "C" Then
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                Else
                    If dtIndex(dtIndex_Form_003_Entry - 1).Status = "D" Then
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                    Else
                        Select Case dtIndex(dtIndex_Form_003_Entry - 1).Image_ID
                            Case "A"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(i - 1).Image
                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(i - 1).Image
                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = dtImage(i - 1).Image
                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(i - 1).Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                    End If
                End If
            ' An "N" entry shows the shared not-use text, colours and icon. Index_Text_Mode "C"
            ' centres the text; any other value aligns it left.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                If dtIndex(dtIndex_Form_003_Entry - 1).Check = "C" Then
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                Else
                    If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                        Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                    Else
                        Friend_Index_Image_Button.BackgroundImage = Nothing
                    End If
                End If
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
            ' A "Z" entry is drawn like "N" but with the delete colours. Statuses outside A, D, H,
            ' N and Z keep whatever caption, colours and icon they had.
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                If dtIndex(dtIndex_Form_003_Entry - 1).Check = "C" Then
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                Else
                    If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                        Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                    Else
                        Friend_Index_Image_Button.BackgroundImage = Nothing
                    End If
                End If
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
        End Select
        '
        If dtIndex(dtIndex_Form_003_Entry - 1).Anchor = "A" Then
            Friend_Index_Image_Button.BackColor = Color.Gray
        Else
            Friend_Index_Image_Button.BackColor = Color.Black
        End If
        Friend_Index_Image_Button.Text = ""
        '
    End Sub

    ''' <summary>
    ''' Hovering over either button or the form opens a shrunk entry in Menu mode, unless the entry
    ''' is unused ("N" or "Z"). In Mente mode hovering changes nothing.
    ''' </summary>
    Private Sub Friend_Index_003_Form_MouseEnter(sender As Object, e As EventArgs) Handles Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter, MyBase.MouseEnter
        '
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_003_Entry - 1).Status <> "N" And dtIndex(dtIndex_Form_003_Entry - 1).Status <> "Z" Then
                    Me.Width = dtIndex(dtIndex_Form_003_Entry - 1).Width
                    dtIndex(dtIndex_Form_003_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
        '
    End Sub
    ''' <summary>
    ''' The text button stays disabled while the Menu or Mente action runs and is enabled again once
    ''' that action returns.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        '
        Friend_Index_Button.Enabled = False
        '
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select
        '
        Friend_Index_Button.Enabled = True
        '
    End Sub
    ''' <summary>
    ''' Launches the entry according to its ID. History is updated only after Process.Start returns
    ''' without an exception. On failure, a short warning form is placed at the form's right edge
    ''' (Left + Width) with a width of 350. Whatever the outcome, the form then shrinks and the menu
    ''' is asked to close its index.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        '
        Dim procStartInfo As New ProcessStartInfo
        '
        Select Case dtIndex(dtIndex_Form_003_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_003_Entry - 1).ID
                    Case "F", "W"   'Folder
                        Select Case dtOption_Select_29
                            ' The arguments carry no path; the folder reaches Friend_of_Filer.exe
                            ' only through dtOption_Folder_01 and the save call. That is why both
                            ' steps come before the launch.
                            Case 0  ' ReDirect
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_003_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                '
                                procStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                procStartInfo.Arguments = "1 " & "REG"
                                Try
                                    Process.Start(procStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_003_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            ' Any dtOption_Select_29 value other than 0 opens the folder in
                            ' Explorer, with the entry path as the argument.
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_003_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_003_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case "C"   'Control Panel
                        Try
                            Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbNewLine & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For "L" and "U" the stored path itself is started, so the shell chooses what
                    ' opens it.
                    Case "L", "U"  'Link
                        Try
                            Process.Start(dtIndex(dtIndex_Form_003_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_003_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_003_Entry - 1).Image_ID
                            ' With Image_ID "P", the program path comes from the dtParg_Icon entry
                            ' chosen by Image_Number. The entry path is wrapped in double quotes
                            ' so a path that contains spaces stays one argument.
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_003_Entry - 1).Image_Number
                                procStartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                procStartInfo.Arguments = """" & dtIndex(dtIndex_Form_003_Entry - 1).Path & """"
                                Try
                                    Process.Start(procStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_003_Entry - 1).Path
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
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_003_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_003_Entry - 1).Path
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
            ' Deleted and unused entries launch nothing and only show a warning. The width here is
            ' 300, and the form still shrinks afterwards.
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
        '
        Me.Width = 24
        dtIndex(dtIndex_Form_003_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
        '
    End Sub
    ''' <summary>
    ''' Mente mode toggles the check mark between "C" and a single space, then redraws so the
    ''' checked image appears or goes away.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        '
        If dtIndex(dtIndex_Form_003_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_003_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_003_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
        '
    End Sub

    ''' <summary>
    ''' In Menu mode the image button toggles between shrunk (width 24, Mode "C") and open (stored
    ''' width, Mode "O"), deciding by the recorded Mode rather than the current width.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        '
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_003_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_003_Entry - 1).Width
                    dtIndex(dtIndex_Form_003_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_003_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select
        '
    End Sub
    ''' <summary>
    ''' A right click opens the property view for a used entry in Menu mode, and the edit dialog in
    ''' Mente mode. In Menu mode, unused entries ignore right clicks.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        '
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_003_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
        '
    End Sub
    ''' <summary>
    ''' Unused entries ("N" or "Z") are refused with a warning and nothing is edited. Otherwise the
    ''' entry and its button text set are passed to the modal dialog through dtIndex_Update and
    ''' dtButton_Edit.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        '
        If dtIndex(dtIndex_Form_003_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_003_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbNewLine & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If
        '
        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width
        ' The calling form's position is recorded before the dialog opens, and the dialog is
        ' disposed right after ShowDialog returns.
        dtIndex_Update = dtIndex(dtIndex_Form_003_Entry - 1)
        dtButton_Edit = ptButton_Index
        Friend_Mente_Index_Update_Form.ShowDialog()
        Friend_Mente_Index_Update_Form.Dispose()
        ' The edits are written back, and Folder_Mente_Form is asked to close its index, only when
        ' the dialog returned "N". Any other return leaves the entry and ptButton_Index unchanged.
        If dtUpdate_Form_Return = "N" Then
            dtIndex(dtIndex_Form_003_Entry - 1) = dtIndex_Update
            ptButton_Index = dtButton_Edit
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        End If
        '
    End Sub
    ''' <summary>
    ''' Passes the entry to the property form through dtIndex_Property and shows that form
    ''' modelessly, so this form stays usable.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        '
        dtIndex_Property = dtIndex(dtIndex_Form_003_Entry - 1)
        Friend_Property_Messge_Form.Show()
        '
    End Sub
    ''' <summary>
    ''' Only file-list drags get the Copy effect; other data formats get no effect set here.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        '
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
        '
    End Sub
    ''' <summary>
    ''' Collects dropped paths into dtDrop_Path and leaves the rest to the timer. Stopping the timer
    ''' first and starting it again at the end means a second drop within 500 ms restarts the wait.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        '
        Friend_Drop_Timer_003.Stop()
        Friend_Drop_Timer_003.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        '
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            Dim ptFiles() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each ptFile As String In ptFiles
                ' Existing folders are stored with Mode "P" and existing files with Mode "F". A
                ' path that is neither is skipped and not counted.
                If Directory.Exists(ptFile) Then    'Folder
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFile
                ElseIf File.Exists(ptFile) Then    'Files
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFile
                End If
                ' Collection stops as soon as a second path is stored, and dtDrop_Index_Status
                ' becomes "O". For example, dropping three files stores the first two, and the
                ' third is never checked.
                If (dtDrop_Index_Use_Entry > 1) Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        '
        Friend_Drop_Timer_003.Interval = 500
        Friend_Drop_Timer_003.Enabled = True
        '
    End Sub
    ''' <summary>
    ''' The timer works as a one-shot: it stops itself on the first tick. If nothing usable was
    ''' dropped, a warning appears 36 pixels right of the form's left edge.
    ''' </summary>
    Private Sub Friend_Drop_Timer_003_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_003.Tick
        '
        Friend_Drop_Timer_003.Stop()
        Friend_Drop_Timer_003.Enabled = False
        '
        If dtDrop_Index_Use_Entry > 0 Then
            '
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            ' The shared dtDrop_Index_Entry is the loop variable. Each slot goes through
            ' dtIndex_Param into Friend_Module_New_Index_Make and
            ' Friend_Module_New_Index_Button_Make, and the result is read back from dtIndex_Param.
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            '
            Select Case dtIndex(dtIndex_Form_003_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_003_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_003_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_003_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_003_Entry - 1).Anchor = "N"
            End Select
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            '
        Else
            '
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            '
        End If
        '
    End Sub
End Class
