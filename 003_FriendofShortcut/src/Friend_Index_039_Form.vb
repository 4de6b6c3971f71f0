' Drives one index tab window tied to entry dtIndex_Form_039_Entry of the shared dtIndex table and
' to slot 39 of dtButton_Index. Load and Friend_Index_039_Control place the window from the
' entry's Top, Left, Width and Height. They then either collapse it to 24 pixels with Mode "C" or
' keep the full width with Mode "O", and Friend_Image_SetUP paints its caption, colours and icon.
' In "Menu" mode a click launches the registered target and collapses the tab; in "Mente" mode
' clicks toggle a check mark, right clicks open the update dialog, and a dropped file or folder
' replaces the entry after a timer delay. All state is held in shared dt variables, so callers set
' dtIndex_Form_039_Mode before calling the control method.
Imports System.IO
Imports System.Drawing.Text

Public Class Friend_Index_039_Form

    ''' <summary>
    ''' 1-based slot in dtButton_Index for this tab: 39 reads array element 38 at load.
    ''' </summary>
    Private ptButton_Entry As Short = 39
    ''' <summary>
    ''' Caption set (Button_01 to Button_04) used to build the tab text. It is taken from
    ''' dtButton_Index at load and replaced by dtButton_Edit after a successful update.
    ''' </summary>
    Private ptButton_Index As Dummy_Button
    Private Sub Friend_Index_039_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Entry numbers are 1-based throughout: dtIndex_Form_039_Entry of 1 reads dtIndex(0).
        Me.Top = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Top)
        Me.Left = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Left)
        Me.Width = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Width)
        Me.Height = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Height)
        Me.Text = "Friend of Shortcut_Index_039_Proc"
        ' Must run before Friend_Image_SetUP, which reads ptButton_Index to build the caption.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Friend_Image_SetUP()
        ' With Mode "O", entries with Status "N" or "Z" follow dtIndex_Form_Proc_Mode. In Menu
        ' they refuse drops, and dtOption_Select_49 decides between open (0) and collapsed (1). In
        ' Mente only Status "N" accepts drops. Every other Status starts open.
        Select Case dtIndex_Form_039_Mode
            Case "O"
                Select Case dtIndex(dtIndex_Form_039_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Me.Friend_Index_Button.AllowDrop = False
                                ' A value other than 0 or 1 leaves Mode untouched while the window
                                ' keeps its stored width.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_039_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_039_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                If dtIndex(dtIndex_Form_039_Entry - 1).Status = "N" Then
                                    Me.Friend_Index_Button.AllowDrop = True
                                Else
                                    Me.Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_039_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_039_Entry - 1).Mode = "O"
                End Select
            ' A collapsed start is 24 pixels wide, whatever Width the entry stores.
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_039_Entry - 1).Mode = "C"
        End Select
    End Sub
    ''' <summary>
    ''' Called from other forms. It re-reads geometry from the entry and then acts on the one-letter
    ''' command in dtIndex_Form_039_Mode: "S" recolours as selected, "R" redraws, "C" collapses, "E"
    ''' opens and simulates a click, and "T" sets Mode "T" and closes the window. "P", "Q" and any
    ''' other value only reapply the geometry.
    ''' </summary>
    Public Sub Friend_Index_039_Control()
        Me.Top = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Top)
        Me.Left = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Left)
        Me.Width = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Width)
        Me.Height = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Height)
        Select Case dtIndex_Form_039_Mode
            Case "O"
                Me.Width = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Width)
                ' AllowDrop is first set from Status and then forced off in Menu mode. As a
                ' result, only a Status "N" entry outside Menu mode accepts drops here.
                Select Case dtIndex(dtIndex_Form_039_Entry - 1).Status
                    Case "N", "Z"
                        If dtIndex(dtIndex_Form_039_Entry - 1).Status = "N" Then
                            Me.Friend_Index_Button.AllowDrop = True
                        Else
                            Me.Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Me.Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_039_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_039_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_039_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_039_Entry - 1).Mode = "O"
                End Select
            ' Only the main button is recoloured; width and Mode are left as the geometry step set
            ' them.
            Case "S"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_039_Entry - 1).Mode = "C"
            ' PerformClick runs Friend_Index_Button_Click under the current proc mode; in Menu
            ' mode that launches the target and collapses the tab again.
            Case "E"
                dtIndex(dtIndex_Form_039_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            ' Mode is written as "T" before the window is closed and disposed.
            Case "T"
                dtIndex(dtIndex_Form_039_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            Case "P", "Q"
                ' Null
            Case Else
                ' Null
        End Select
    End Sub
    ''' <summary>
    ''' Repaints the tab from the entry: caption font and text, colours, icon and the anchor
    ''' background. Runs at load, on command "R" and after each Mente check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptImage_Number As Integer
        Dim ptClor_No As Integer
        Dim ptFont As Font
        Dim ptImage_Font As Font
        ptFont = Me.Friend_Index_Button.Font
        ptImage_Font = Me.Friend_Index_Image_Button.Font
        ' dtOption_Select_25 selects a bold caption size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives
        ' 10 pt. Any other value is reset to 0 in the shared option and uses 9 pt.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New Font(ptFont.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The icon button font keeps its family at a fixed 5.25 pt.
        Me.Friend_Index_Image_Button.Font = New Font(ptImage_Font.FontFamily, 5.25)
        ' An old font is disposed only when a different object was assigned, so a font still held
        ' by the control is not released.
        If ptFont IsNot Me.Friend_Index_Button.Font Then ptFont.Dispose()
        If ptImage_Font IsNot Me.Friend_Index_Image_Button.Font Then ptImage_Font.Dispose()

        ' Status "A", "D" and "H" build the text from ptButton_Index, while "N" and "Z" use the
        ' shared dtIndex_Not_Use settings. Any other Status leaves text, colours and icon as they
        ' were.
        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Status
            Case "A", "D", "H"
                ' Text starts as Button_01 and Button_02 on two lines. For Index_Type "M",
                ' Button_04 is added when Fuka_Line is "Y". Otherwise Button_03 is added when
                ' Fuka_Line is "N" and Comment_Line is "Y", so "M" never shows both.
                Select Case dtIndex(dtIndex_Form_039_Entry - 1).Index_Type
                    Case "S"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & Chr(13) & Chr(10) & ptButton_Index.Button_02
                    Case "M"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & Chr(13) & Chr(10) & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_039_Entry - 1).Comment_Line
                                    Case "Y"
                                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_03
                                    Case Else
                                        ' Null
                                End Select
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_04
                        End Select
                    ' For "L" and "X" both extra lines can appear, Button_04 before Button_03. For
                    ' example, Fuka_Line "Y" with Comment_Line "Y" gives four lines: 01, 02, 04,
                    ' 03.
                    Case "L"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & Chr(13) & Chr(10) & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Fuka_Line
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Comment_Line
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_03
                            Case Else
                                ' Null
                        End Select
                    Case "X"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & Chr(13) & Chr(10) & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Fuka_Line
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Comment_Line
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & Chr(13) & Chr(10) & ptButton_Index.Button_03
                            Case Else
                                ' Null
                        End Select
                    ' An unknown Index_Type keeps the previous caption text.
                    Case Else
                        ' Null
                End Select
                Select Case dtIndex(dtIndex_Form_039_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" colours by ID. "F" and "W" get the folder colours, "C",
                        ' "L" and "U" the shortcut button colours, and anything else the file
                        ' colours. A Color_Mode other than "N" or "S" keeps the current colours.
                        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_039_Entry - 1).ID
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
                                ' Color_Mode "S" reads custom colours from dtIndex_Color by
                                ' 1-based number; for example, Color_B_No 3 uses element 2 for
                                ' BackColor. A number of 0 keeps the current colour. Inside the
                                ' palette entry, Color_B_No is the blue argument of FromArgb(A, R,
                                ' G, B).
                                If dtIndex(dtIndex_Form_039_Entry - 1).Color_B_No > 0 Then
                                    ptClor_No = dtIndex(dtIndex_Form_039_Entry - 1).Color_B_No
                                    Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptClor_No - 1).Color_A_No,
                                                                                      dtIndex_Color(ptClor_No - 1).Color_R_No,
                                                                                      dtIndex_Color(ptClor_No - 1).Color_G_No,
                                                                                      dtIndex_Color(ptClor_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_039_Entry - 1).Color_F_No > 0 Then
                                    ptClor_No = dtIndex(dtIndex_Form_039_Entry - 1).Color_F_No
                                    Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptClor_No - 1).Color_A_No,
                                                                                      dtIndex_Color(ptClor_No - 1).Color_R_No,
                                                                                      dtIndex_Color(ptClor_No - 1).Color_G_No,
                                                                                      dtIndex_Color(ptClor_No - 1).Color_B_No)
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
                ' Icon priority: a check mark (Check "C", ImageList image 9) wins over the deleted
                ' icon (Status "D", image 7), which wins over the Image_ID lookup.
                ptImage_Number = dtIndex(dtIndex_Form_039_Entry - 1).Image_Number
                Select Case dtIndex(dtIndex_Form_039_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Status
                            Case "D"
                                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                ' Image_ID picks the icon table and Image_Number is a 1-based
                                ' index into it, so "F" with 2 reads dtIcon_Folder(1). An unknown
                                ' Image_ID clears the icon.
                                Select Case dtIndex(dtIndex_Form_039_Entry - 1).Image_ID
                                    Case "A"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_Number - 1).Image
                                    Case "F"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_Number - 1).Image
                                    Case "I"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_Number - 1).Image
                                    Case "P"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_Number - 1).Image
                                    Case Else
                                        Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' Status "N" shows the shared dtIndex_Not_Use text, colours and icon. The text is
            ' centred only when Index_Text_Mode is "C", otherwise left-aligned.
            Case "N"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Me.Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_039_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
            ' Same as "N", except that the delete colours from the options are used.
            Case "Z"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_039_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
        End Select
        ' Anchor "A" gives the icon button a grey background; any other value gives black.
        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Anchor
            Case "A"
                Me.Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Me.Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Me.Friend_Index_Image_Button.Text = ""
    End Sub
    ''' <summary>
    ''' Hovering over the form or either button reopens the tab to its stored width in Menu mode,
    ''' except for Status "N" and "Z" entries. Mente ignores hovering.
    ''' </summary>
    Private Sub Friend_Index_039_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_039_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_039_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Width)
                    dtIndex(dtIndex_Form_039_Entry - 1).Mode = "O"
                End If
            Case "Mente"
                ' Null
        End Select
    End Sub
    ''' <summary>
    ''' The button stays disabled while the mode handler runs, so another click cannot start it
    ''' again before it returns.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Me.Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Friend_Index_Button_Click_Proc_Mente()
        End Select
        Me.Friend_Index_Button.Enabled = True
    End Sub
    ''' <summary>
    ''' Status "A" and "H" launch a target chosen by ID, while "D", "N" and "Z" only show a warning.
    ''' Afterwards the tab is collapsed and Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest is
    ''' called, whatever the outcome.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim ptProcess As System.Diagnostics.ProcessStartInfo
        ptProcess = New System.Diagnostics.ProcessStartInfo
        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_039_Entry - 1).ID
                    Case "F", "W"
                        ' When dtOption_Select_29 is 0, the folder path is written to
                        ' dtOption_Folder_01 and saved through
                        ' Friend_Module_Registry_Sub_Folder_Save. Only then is the executable in
                        ' dcProgram_Home_Dir started with arguments "1 REG". Any other value opens
                        ' the folder with EXPLORER.EXE.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_039_Entry - 1).Path
                                Friend_Module_Registry_Sub_Folder_Save()
                                ptProcess.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ptProcess.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(ptProcess)
                                    ' History is updated only when Process.Start returns without
                                    ' throwing. A failed start skips the history and shows the
                                    ' warning instead.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_039_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' The warning window is placed at the tab's top, starting at
                                    ' its current right edge.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_039_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_039_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' The control panel is started without a history entry.
                    Case "C"
                        Try
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf &
                                  "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' IDs "L" and "U" pass the stored path straight to Process.Start, which opens
                    ' it through the shell.
                    Case "L", "U"
                        Try
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_039_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_039_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                  "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' ID "D" with Image_ID "P" opens the path with the program stored in
                    ' dtParg_Icon at the entry's Image_Number, leaving dtParg_Icon_Entry set to
                    ' that number. The path is wrapped in quotes so spaces do not split it into
                    ' several arguments.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_039_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_039_Entry - 1).Image_Number
                                ptProcess.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptProcess.Arguments = """" & dtIndex(dtIndex_Form_039_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(ptProcess)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_039_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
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
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_039_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_039_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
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
            ' Status "D" entries are not launched; the user only gets a warning.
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
        ' The tab collapses after every click, whether the launch worked or not.
        Me.Width = 24
        dtIndex(dtIndex_Form_039_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Flips Check between "C" and a single space, then redraws so the icon switches to or from
    ''' ImageList image 9.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_039_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_039_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_039_Entry - 1).Check = "C"
        End If
        Friend_Image_SetUP()
    End Sub
    ''' <summary>
    ''' In Menu mode the icon button switches between the full stored Width with Mode "O" and 24
    ''' pixels with Mode "C". In Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_039_Entry - 1).Mode = "C" Then
                    Me.Width = CInt(dtIndex(dtIndex_Form_039_Entry - 1).Width)
                    dtIndex(dtIndex_Form_039_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_039_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select
    End Sub
    ''' <summary>
    ''' Only the right button acts. In Menu mode it shows properties for entries other than "N" and
    ''' "Z"; in Mente mode it goes to the maintenance handler.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_039_Entry - 1).Status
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
    ''' Status "N" and "Z" entries get a warning. Otherwise the entry and captions go to the modal
    ''' update dialog through dtIndex_Update and dtButton_Edit, with the tab's Top, Left and Width
    ''' in dtUpdate_Form_Call_*. Only a return of "N" copies the edits back and calls
    ''' Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If dtIndex(dtIndex_Form_039_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_039_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf &
                          "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_039_Entry - 1)
            dtButton_Edit = ptButton_Index
            Friend_Mente_Index_Update_Form.ShowDialog()
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed here.
            Friend_Mente_Index_Update_Form.Dispose()
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_039_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The entry is published in dtIndex_Property before the property form is shown non-modally.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        dtIndex_Property = dtIndex(dtIndex_Form_039_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub
    ''' <summary>
    ''' Only file-system drops get the Copy effect; other data leaves the effect at None, so the
    ''' drop is refused.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    ''' <summary>
    ''' Collects the dropped paths into dtDrop_Path and leaves registration to
    ''' Friend_Drop_Timer_039. Any pending tick is cancelled first, and the counters are reset so
    ''' each drop starts fresh.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        Dim ptFilename As String
        Friend_Drop_Timer_039.Stop()
        Friend_Drop_Timer_039.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            For Each ptFilename In CType(e.Data.GetData(DataFormats.FileDrop), String())
                ' Folders are stored with Mode "P" and files with Mode "F". Names that exist as
                ' neither are skipped without being counted.
                If System.IO.Directory.Exists(ptFilename) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFilename
                ElseIf System.IO.File.Exists(ptFilename) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFilename
                End If
                ' Collection stops at the second valid path and sets dtDrop_Index_Status to "O";
                ' dropping three files therefore stores two.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' Registration happens 500 ms later in the timer tick, after this handler has returned.
        Friend_Drop_Timer_039.Interval = 500
        Friend_Drop_Timer_039.Enabled = True
    End Sub
    ''' <summary>
    ''' Turns the first collected path into this tab's entry, or warns when the drop held no
    ''' existing file or folder.
    ''' </summary>
    Private Sub Friend_Drop_Timer_039_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_039.Tick
        Friend_Drop_Timer_039.Stop()
        Friend_Drop_Timer_039.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is clamped to 1, so only dtDrop_Path(0) becomes an entry even when two
            ' paths were collected.
            dtDrop_Index_Use_Entry = 1
            Friend_Module_Master_Index_Height_Size_Make()
            ' Each path goes through the shared dtIndex_Param. Friend_Module_New_Index_Make and
            ' Friend_Module_New_Index_Button_Make work on that value, and the result is copied
            ' back into dtIndex_Drop.
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Friend_Module_New_Index_Make()
                Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The new entry replaces this one. Anchor stays "A" if it was "A" before and is set to
            ' "N" otherwise.
            Select Case dtIndex(dtIndex_Form_039_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_039_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_039_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_039_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_039_Entry - 1).Anchor = "N"
            End Select
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' The warning is placed 36 pixels right of the tab's left edge rather than after its
            ' width.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
