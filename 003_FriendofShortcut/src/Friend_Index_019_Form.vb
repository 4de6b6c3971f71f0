''' <summary>
''' Shows one index slot as a small window whose position, size, text, colours and icon come from
''' the shared record dtIndex(dtIndex_Form_019_Entry - 1) and from the button texts in
''' dtButton_Index(ptButton_Entry - 1). Load and Friend_Index_019_Control size the window at either
''' the record's stored width (record Mode "O") or 24 pixels (Mode "C"); other code steers the form
''' by setting dtIndex_Form_019_Mode and then calling Friend_Index_019_Control. Friend_Image_SetUP
''' paints both buttons from the record and runs again whenever the Check flag changes or the "R"
''' command arrives. Mouse, click and drop handling depends on dtIndex_Form_Proc_Mode: in "Menu" a
''' click launches the entry or shows a warning and then narrows the window, while in "Mente" a
''' click toggles the Check mark, a right click opens a modal edit dialog, and a dropped path
''' replaces the record. All data lives in shared module variables, so the record index and its
''' tables must be filled before the form loads.
''' </summary>
Public Class Friend_Index_019_Form
    ''' <summary>
    ''' One-based slot in dtButton_Index. Slot 19 reads element 18. The dtIndex record is chosen
    ''' separately through dtIndex_Form_019_Entry.
    ''' </summary>
    Private ptButton_Entry As Short = 19
    ''' <summary>
    ''' Holds the button text lines Button_01 to Button_04 used by Friend_Image_SetUP. It is
    ''' replaced after a confirmed edit in the maintenance dialog.
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    Private Sub Friend_Index_019_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初期化
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Bounds come from the one-based record, so dtIndex_Form_019_Entry must be at least 1. An
        ' entry of 19 reads dtIndex(18).
        Me.Top = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Top)
        Me.Left = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Left)
        Me.Width = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Width)
        Me.Height = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Height)
        Me.Text = "Friend of Shortcut_Index_019_Proc"
        ' Must be assigned before Friend_Image_SetUP runs, because that routine builds the button
        ' text from ptButton_Index.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        'インデックスのイメージ設定
        Friend_Image_SetUP()
        'インデックスの状態設定
        Select Case dtIndex_Form_019_Mode
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_019_Entry - 1).Mode = "C"
            Case "O"
                Select Case dtIndex(dtIndex_Form_019_Entry - 1).Status
                    ' Statuses "N" and "Z" are the only ones that are narrowed by option or have
                    ' their drop permission changed here. Every other status opens at the stored
                    ' width.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In "Menu" mode an N or Z entry never accepts drops.
                                ' dtOption_Select_49 decides whether it starts wide (0) or at 24
                                ' pixels (1). Any other option value leaves the width and Mode
                                ' untouched.
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_019_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_019_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In "Mente" only status "N" accepts drops; a "Z" entry refuses
                                ' them. Both stay at full width.
                                If CStr(dtIndex(dtIndex_Form_019_Entry - 1).Status) = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_019_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_019_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Runs the command held in dtIndex_Form_019_Mode. Every command first restores the stored
    ''' bounds, so even "S", "R" and "E" leave the window at the record's full width, whatever width
    ''' it had before.
    ''' </summary>
    Public Sub Friend_Index_019_Control()
        Me.Top = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Top)
        Me.Left = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Left)
        Me.Width = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Width)
        Me.Height = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Height)
        Select Case dtIndex_Form_019_Mode
            Case "O"
                Me.Width = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Width)
                Select Case dtIndex(dtIndex_Form_019_Entry - 1).Status
                    ' Drops are allowed only when the status is "N" and the form is in "Mente".
                    ' This gives the same result as Load, written as one condition.
                    Case "N", "Z"
                        If CStr(dtIndex(dtIndex_Form_019_Entry - 1).Status) = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_019_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_019_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_019_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_019_Entry - 1).Mode = "O"
                End Select
            ' Recolours the main button with the selection colours. The record's Mode is not
            ' touched.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                ' Rebuilds the text, colours and icon from the current record, for example after
                ' it was changed elsewhere.
                Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_019_Entry - 1).Mode = "C"
            Case "E"
                ' Sets Mode "O" before the simulated click. In "Menu" mode the click handler then
                ' launches the entry and narrows the window back to Mode "C".
                dtIndex(dtIndex_Form_019_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()
            Case "T"
                ' The record is marked "T" before closing. After Dispose, no member of this form
                ' should be called again.
                dtIndex(dtIndex_Form_019_Entry - 1).Mode = "T"
                Call Me.Close()
                Call MyBase.Dispose()
            Case "P", "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Paints both buttons from the record. It picks the font size from dtOption_Select_25, builds
    ''' the text from the Status and Index_Type, then chooses the colours, the icon and the icon
    ''' button's background from the Anchor. Statuses outside A, D, H, N and Z keep their earlier
    ''' text, colours and icon; only the font, the icon background and the icon button text are set.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptImage_Number As Integer
        Dim ptColor_No As Integer
        ' The fonts in use are captured so they can be disposed once new Font objects have
        ' replaced them.
        Dim ptFont As Font = Friend_Index_Button.Font
        Dim ptImage_Font As Font = Friend_Index_Image_Button.Font
        ' Option 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt, all bold. Any other value is
        ' written back as 0 and uses 9 pt. For example, a stored 5 becomes 0.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(Friend_Index_Button.Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(Friend_Index_Button.Font.FontFamily, 9.5!, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(Friend_Index_Button.Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(Friend_Index_Button.Font.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(Friend_Index_Image_Button.Font.FontFamily, 5.25!)
        If ptFont IsNot Friend_Index_Button.Font Then ptFont.Dispose()
        If ptImage_Font IsNot Friend_Index_Image_Button.Font Then ptImage_Font.Dispose()

        Select Case dtIndex(dtIndex_Form_019_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(dtIndex_Form_019_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_019_Entry - 1).Fuka_Line
                            Case "N"
                                If dtIndex(dtIndex_Form_019_Entry - 1).Comment_Line <> "N" Then
                                    Select Case dtIndex(dtIndex_Form_019_Entry - 1).Comment_Line
                                        Case "Y"
                                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                                    End Select
                                End If
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_019_Entry - 1).Fuka_Line <> "N" Then
                            Select Case dtIndex(dtIndex_Form_019_Entry - 1).Fuka_Line
                                Case "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                            End Select
                        End If
                        If dtIndex(dtIndex_Form_019_Entry - 1).Comment_Line <> "N" Then
                            Select Case dtIndex(dtIndex_Form_019_Entry - 1).Comment_Line
                                Case "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                            End Select
                        End If
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_019_Entry - 1).Fuka_Line <> "N" Then
                            Select Case dtIndex(dtIndex_Form_019_Entry - 1).Fuka_Line
                                Case "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                            End Select
                        End If
                        If dtIndex(dtIndex_Form_019_Entry - 1).Comment_Line <> "N" Then
                            Select Case dtIndex(dtIndex_Form_019_Entry - 1).Comment_Line
                                Case "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                            End Select
                        End If
                End Select
                Select Case dtIndex(dtIndex_Form_019_Entry - 1).Status
                    Case "A"
                        ' Only status "A" uses the record's own colour scheme. Color_Mode "N"
                        ' colours by ID group, and "S" uses palette entries. Any other Color_Mode
                        ' keeps the current colours.
                        Select Case dtIndex(dtIndex_Form_019_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_019_Entry - 1).ID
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
                                ' Palette numbers are one-based, and 0 means keep the current
                                ' colour. For example, Color_B_No = 3 takes alpha, red, green and
                                ' blue from dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_019_Entry - 1).Color_B_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_019_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor =
                                                Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No,
                                                               dtIndex_Color(ptColor_No - 1).Color_R_No,
                                                               dtIndex_Color(ptColor_No - 1).Color_G_No,
                                                               dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_019_Entry - 1).Color_F_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_019_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor =
                                                Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No,
                                                               dtIndex_Color(ptColor_No - 1).Color_R_No,
                                                               dtIndex_Color(ptColor_No - 1).Color_G_No,
                                                               dtIndex_Color(ptColor_No - 1).Color_B_No)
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
                ' Image_Number is one-based. It must be at least 1 when Image_ID is "A", "F", "I"
                ' or "P", because it indexes the matching icon table at Image_Number - 1.
                ptImage_Number = dtIndex(dtIndex_Form_019_Entry - 1).Image_Number
                ' A Check value of "C" overrides every other icon with image 9 of the main form's
                ' image list. Otherwise a deleted entry shows image 7, and the rest use the table
                ' chosen by Image_ID.
                Select Case dtIndex(dtIndex_Form_019_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_019_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_019_Entry - 1).Image_ID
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
            ' Status "N" takes its text, colours, icon and alignment from the shared
            ' dtIndex_Not_Use settings. The Check mark still takes priority for the icon.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_019_Entry - 1).Check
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
            ' Status "Z" shares the unused-entry text, icon and alignment, but is drawn with the
            ' delete colours.
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_019_Entry - 1).Check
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
        ' The icon button's background shows the Anchor flag: gray for "A", black for any other
        ' value.
        Select Case dtIndex(dtIndex_Form_019_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""
    End Sub
    ''' <summary>
    ''' Handles hover over the form and both buttons. In "Menu" mode, hovering widens a used entry
    ''' to its stored width. Unused "N" and "Z" entries keep their width.
    ''' </summary>
    Private Sub Friend_Index_019_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Image_Button.MouseEnter, Friend_Index_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If (dtIndex(dtIndex_Form_019_Entry - 1).Status = "N") Or (dtIndex(dtIndex_Form_019_Entry - 1).Status = "Z") Then
                Else
                    Me.Width = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Width)
                    dtIndex(dtIndex_Form_019_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the launch or toggle runs, so it cannot accept a second
        ' click before the first finishes.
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
    ''' Acts on the entry by Status and ID. Status A or H launches it, D shows a deleted-entry
    ''' warning, and N or Z shows an unregistered-entry warning. Whatever the outcome, the window
    ''' then narrows and the menu form is asked to close its indexes.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' Only the "F"/"W" branch with option 0 and the "D" branch with a "P" icon use this start
        ' info. The other launches call Process.Start with a file name directly.
        Dim ProcInfo As New System.Diagnostics.ProcessStartInfo()
        Select Case dtIndex(dtIndex_Form_019_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_019_Entry - 1).ID
                    Case "F", "W"
                        ' With option 0 the folder path is stored in dtOption_Folder_01 and saved
                        ' through the registry routine. Friend_of_Filer.exe is then started with
                        ' the fixed arguments "1 REG", so the path reaches it through the saved
                        ' setting and not through the command line. Any other option value opens
                        ' the folder in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_019_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                ProcInfo.FileName = dcProgram_Home_Dir & "\" & "Friend_of_Filer.exe"
                                ProcInfo.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(ProcInfo)
                                    ' History is updated only after Process.Start returns without
                                    ' an exception. A failed launch adds nothing to it.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_019_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Warning messages appear next to the form: at the same top,
                                    ' with the left edge at the form's right edge (Left + Width),
                                    ' 350 pixels wide.
                                    dtShort_Msg_Top = CShort(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + Me.Width)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Call System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_019_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_019_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = CShort(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + Me.Width)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case "C"
                        Try
                            Call System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = CShort(Me.Top)
                            dtShort_Msg_Left = CShort(Me.Left + Me.Width)
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbNewLine & "コントロールパネルにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' The stored path is passed straight to Process.Start as the file to open.
                    Case "L", "U"
                        Try
                            Call System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_019_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_019_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = CShort(Me.Top)
                            dtShort_Msg_Left = CShort(Me.Left + Me.Width)
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For a "D" ID with a "P" icon, the program at dtParg_Icon(Image_Number -
                        ' 1).Path opens the entry's path. The path is wrapped in double quotes so
                        ' spaces do not split it into several arguments. Other icon types open the
                        ' path in Explorer.
                        Select Case dtIndex(dtIndex_Form_019_Entry - 1).Image_ID
                            Case "P"
                                ' This also sets the shared dtParg_Icon_Entry, which other code
                                ' can read.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_019_Entry - 1).Image_Number
                                ProcInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ProcInfo.Arguments = """" & dtIndex(dtIndex_Form_019_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(ProcInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_019_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = CShort(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + Me.Width)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Call System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_019_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_019_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = CShort(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + Me.Width)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            Case "D"
                dtShort_Msg_Top = CShort(Me.Top)
                dtShort_Msg_Left = CShort(Me.Left + Me.Width)
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = CShort(Me.Top)
                dtShort_Msg_Left = CShort(Me.Left + Me.Width)
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "未登録のエントリです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Narrowing happens after every branch, including failed launches, warnings and IDs that
        ' have no branch.
        Me.Width = 24
        dtIndex(dtIndex_Form_019_Entry - 1).Mode = "C"
        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        ' Toggles the Check mark between "C" and a single space. The redraw then shows or removes
        ' the checked icon.
        If CStr(dtIndex(dtIndex_Form_019_Entry - 1).Check) = "C" Then
            dtIndex(dtIndex_Form_019_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_019_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub

    ''' <summary>
    ''' In "Menu" mode a click on the icon toggles the window between its stored width (Mode "O")
    ''' and 24 pixels (Mode "C"). In "Mente" it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If CStr(dtIndex(dtIndex_Form_019_Entry - 1).Mode) = "C" Then
                    Me.Width = CShort(dtIndex(dtIndex_Form_019_Entry - 1).Width)
                    dtIndex(dtIndex_Form_019_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_019_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select
    End Sub
    ''' <summary>
    ''' Only the right mouse button is handled. In "Menu" it opens the property form for used
    ''' entries. In "Mente" it opens the maintenance path, which warns about unused entries itself.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_019_Entry - 1).Status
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
    ''' Hands the form's position, the record and the button texts to the update dialog through
    ''' shared variables. It shows the dialog modally and copies the results back only when
    ''' dtUpdate_Form_Return is "N".
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If (dtIndex(dtIndex_Form_019_Entry - 1).Status = "N") Or
            (dtIndex(dtIndex_Form_019_Entry - 1).Status = "Z") Then
            dtShort_Msg_Top = CShort(Me.Top)
            dtShort_Msg_Left = CShort(Me.Left + Me.Width)
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbNewLine & "未使用のインデックスはメンテナンスできません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            dtUpdate_Form_Call_Top = CShort(Me.Top)
            dtUpdate_Form_Call_Left = CShort(Me.Left)
            dtUpdate_Form_Call_Width = CShort(Me.Width)
            dtIndex_Update = dtIndex(dtIndex_Form_019_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' ShowDialog blocks until the dialog closes, so dtUpdate_Form_Return and the edited
            ' values are ready when the next lines read them.
            Call Friend_Mente_Index_Update_Form.ShowDialog()
            Call Friend_Mente_Index_Update_Form.Dispose()
            If CStr(dtUpdate_Form_Return) = "N" Then
                dtIndex(dtIndex_Form_019_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                ' After a confirmed edit, the maintenance form is asked to close its indexes.
                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Publishes the record through dtIndex_Property before showing the property form. Show does
    ''' not wait, so that form reads the shared value while this form stays usable.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        dtIndex_Property = dtIndex(dtIndex_Form_019_Entry - 1)
        Call Friend_Property_Messge_Form.Show()
    End Sub

    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' Only file-system drops get the Copy effect. Any other data keeps the default None
        ' effect, and Windows then refuses the drop.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    ''' <summary>
    ''' Collects dropped paths into dtDrop_Path and counts them in dtDrop_Index_Use_Entry. The index
    ''' work runs later, on a timer tick 500 ms after this event returns.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' A pending tick from an earlier drop is cancelled, and the counters are reset, before the
        ' new drop is recorded.
        Call Friend_Drop_Timer_019.Stop()
        Friend_Drop_Timer_019.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ドロップされた全てのパスを取得
            Dim Pass_List() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' Paths that are neither an existing folder nor an existing file are skipped and not
            ' counted. For example, dropping folder A, a missing path and file B stores A as "P"
            ' and B as "F", then stops with a count of 2.
            For Each path As String In Pass_List
                If System.IO.Directory.Exists(path) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = path
                    'Folder
                ElseIf System.IO.File.Exists(path) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = path
                    'File
                End If
                ' The loop stops at the second stored path and sets status "O". dtDrop_Path must
                ' therefore hold at least two elements.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next path
            e.Effect = DragDropEffects.Copy
        End If
        Friend_Drop_Timer_019.Interval = 500
        Friend_Drop_Timer_019.Enabled = True
    End Sub
    ''' <summary>
    ''' Stopping the timer makes it fire only once per drop. With no stored paths it only shows a
    ''' warning.
    ''' </summary>
    Private Sub Friend_Drop_Timer_019_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_019.Tick
        Call Friend_Drop_Timer_019.Stop()
        Friend_Drop_Timer_019.Enabled = False
        Dim Max_Entry As Short
        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first stored path becomes an index, even when
            ' two were collected.
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            Max_Entry = dtDrop_Index_Use_Entry
            dtDrop_Index_Entry = 1
            Do While dtDrop_Index_Entry <= Max_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' The new-index routines work on the shared dtIndex_Param. It is filled from
                ' dtIndex_Drop before the calls and copied back afterwards.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
                dtDrop_Index_Entry += 1
            Loop
            ' The record is replaced by the first newly built index. An Anchor of "A" is kept, and
            ' any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_019_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_019_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_019_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_019_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_019_Entry - 1).Anchor = "N"
            End Select
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            dtShort_Msg_Top = CShort(Me.Top)
            ' This warning is placed 36 pixels to the right of the form's left edge, not beside
            ' the form's right edge.
            dtShort_Msg_Left = CShort(Me.Left + 36)
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
