' Acts as one index tab tied to entry dtIndex_Form_018_Entry of the shared dtIndex table and to
' button record ptButton_Entry of dtButton_Index. It sizes itself from that entry, draws a caption
' button and an icon button from the entry's status, type and colour settings, and reacts to
' clicks, hovers, right clicks and file drops. Load and Friend_Index_018_Control both copy the
' entry's geometry and then apply the command in dtIndex_Form_018_Mode, collapsing to 24 pixels
' wide or opening to the stored width and writing "C" or "O" back into the entry's Mode.
' dtIndex_Form_Proc_Mode selects "Menu" behaviour, where a click launches the entry's target and
' closes the index, or "Mente" behaviour, where clicks toggle a check mark, right clicks open an
' update dialog and drops register a new path. Drops are collected in DragDrop and turned into an
' index entry by the timer half a second later.
Option Explicit On

Imports System.Drawing.Printing
Imports System.IO
Public Class Friend_Index_018_Form
    ''' <summary>
    ''' 1-based slot of this form's caption record in dtButton_Index; Load subtracts one, so 18
    ''' reads element 17.
    ''' </summary>
    Private ptButton_Entry As Short = 18
    ''' <summary>
    ''' Working copy of the caption record; Friend_Image_SetUP builds the button text from its
    ''' Button_01 to Button_04 lines, and an accepted Mente update replaces it.
    ''' </summary>
    Private ptButton_Index As Dummy_Button
    ''' <summary>
    ''' Colours and geometry are applied first and the mode handling last, so a collapse to 24
    ''' pixels overrides the stored width just copied from the entry.
    ''' </summary>
    Private Sub Friend_Index_018_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(dtIndex_Form_018_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_018_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_018_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_018_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_018_Proc"

        ' Must come before Friend_Image_SetUP, which reads caption lines from this record;
        ' dtIndex_Form_018_Entry is also 1-based, hence the "- 1" on every dtIndex access.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Call Friend_Image_SetUP()

        ' Only "C" and "O" are handled on load; any other command leaves the stored width and the
        ' entry's Mode as they were.
        Select Case dtIndex_Form_018_Mode
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_018_Entry - 1).Mode = "C"
            Case "O"
                Select Case dtIndex(dtIndex_Form_018_Entry - 1).Status
                    ' Unused entries ("N" or "Z"): in Menu they never accept drops and option 49
                    ' decides the state (0 stays open, 1 collapses, any other value leaves Mode
                    ' unchanged); in Mente only an "N" entry accepts drops and the form stays
                    ' open.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_018_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_018_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                If dtIndex(dtIndex_Form_018_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_018_Entry - 1).Mode = "O"
                            Case Else
                        End Select
                    ' Used entries always open here, and their AllowDrop keeps whatever value it
                    ' already had.
                    Case Else
                        dtIndex(dtIndex_Form_018_Entry - 1).Mode = "O"
                End Select
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Called from other forms after they set dtIndex_Form_018_Mode; geometry is re-read first, so
    ''' a collapsed form returns to its stored size before the command decides its final width.
    ''' </summary>
    Public Sub Friend_Index_018_Control()
        Me.Top = dtIndex(dtIndex_Form_018_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_018_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_018_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_018_Entry - 1).Height
        ' "O" opens, "C" collapses, "R" redraws both buttons, "S" paints the selection colours,
        ' "E" opens and clicks, "T" ends the form; "P", "Q" and unknown commands get only the
        ' geometry refresh above.
        Select Case dtIndex_Form_018_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_018_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_018_Entry - 1).Status
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(dtIndex_Form_018_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_018_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_018_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_018_Entry - 1).Mode = "O"
                            Case Else
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_018_Entry - 1).Mode = "O"
                End Select
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_018_Entry - 1).Mode = "C"
            Case "R"
                Call Friend_Image_SetUP()
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' Mode is set to "O" before the simulated click; in Menu mode the click handler ends
            ' by collapsing to 24 pixels and setting Mode back to "C".
            Case "E"
                dtIndex(dtIndex_Form_018_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Mode is written before Close and Dispose, so the entry keeps "T" after this
                ' instance is gone and can no longer be shown.
                dtIndex(dtIndex_Form_018_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            Case "P", "Q"
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Redraws both buttons from the current entry: caption font from option 25, then text, colours
    ''' and icon by Status, then the icon button's background by Anchor.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptIndex_Font_F As Font = Friend_Index_Button.Font
        Dim ptIndex_Font_I As Font = Friend_Index_Image_Button.Font
        ' Option 25 picks a bold caption of 9, 9.5 or 10 points; any other value is reset to 0 in
        ' the shared option and 9 points is used.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptIndex_Font_F.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptIndex_Font_F.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptIndex_Font_F.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptIndex_Font_F.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The icon button always gets a regular 5.25 point font of its existing family.
        Friend_Index_Image_Button.Font = New Font(ptIndex_Font_I.FontFamily, 5.25)
        ' The previous fonts are disposed only after replacement and only when a different object
        ' was assigned, so the font in use is never disposed.
        If ptIndex_Font_F IsNot Friend_Index_Button.Font Then ptIndex_Font_F.Dispose()
        If ptIndex_Font_I IsNot Friend_Index_Image_Button.Font Then ptIndex_Font_I.Dispose()
        ' "A", "D" and "H" are drawn from the caption record, and "N" and "Z" from the shared
        ' dtIndex_Not_Use settings; any other status keeps the current text, colours and icon, and
        ' only the anchor colour and cleared icon text below apply.
        Select Case dtIndex(dtIndex_Form_018_Entry - 1).Status
            Case "A", "D", "H"
                Select Case dtIndex(dtIndex_Form_018_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_018_Entry - 1).Fuka_Line
                            Case "N"
                                If dtIndex(dtIndex_Form_018_Entry - 1).Comment_Line = "Y" Then
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End If
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_018_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End If
                        If dtIndex(dtIndex_Form_018_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End If
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_018_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End If
                        If dtIndex(dtIndex_Form_018_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End If
                End Select
                Select Case dtIndex(dtIndex_Form_018_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" colours by ID: "F" and "W" use the folder colours, "C",
                        ' "L" and "U" the Shcat button colours, and every other ID the file
                        ' colours. "S" reads palette entries, and any other mode keeps the current
                        ' colours.
                        Select Case dtIndex(dtIndex_Form_018_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_018_Entry - 1).ID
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
                                ' Palette numbers are 1-based and zero means keep the current
                                ' colour; for example Color_B_No 3 reads dtIndex_Color(2), whose
                                ' A, R, G and B fields are passed to FromArgb in that order.
                                If dtIndex(dtIndex_Form_018_Entry - 1).Color_B_No > 0 Then
                                    Dim ptColor_No As Integer = dtIndex(dtIndex_Form_018_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No,
                                                                    dtIndex_Color(ptColor_No - 1).Color_R_No,
                                                                    dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_018_Entry - 1).Color_F_No > 0 Then
                                    Dim ptColor_No As Integer = dtIndex(dtIndex_Form_018_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No,
                                                                    dtIndex_Color(ptColor_No - 1).Color_R_No,
                                                                    dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)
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
                ' Image_Number is a 1-based index into whichever icon table Image_ID selects
                ' below.
                Dim ptImage_No As Integer = dtIndex(dtIndex_Form_018_Entry - 1).Image_Number
                ' A check mark (ImageList item 9) takes priority over the deleted icon (item 7),
                ' which takes priority over the entry's own icon; Image_ID "A", "F", "P" and "I"
                ' select icon tables, and any other value clears the image.
                Select Case dtIndex(dtIndex_Form_018_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_018_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_018_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_No - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_No - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_No - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_No - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' Unused entries share dtIndex_Not_Use text; "N" also takes its colours while "Z" uses
            ' the delete colours. The icon is shown only when Index_Icon_Mode is "S", and the text
            ' is centred only when Index_Text_Mode is "C", otherwise left aligned.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_018_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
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
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_018_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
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
        ' Anchor "A" gives a gray background behind the icon and every other value black; the icon
        ' button's text is then cleared so only its image shows.
        Select Case dtIndex(dtIndex_Form_018_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""
    End Sub
    ''' <summary>
    ''' Hovering in Menu mode opens used entries to their stored width; unused entries and Mente
    ''' mode are ignored, and nothing here collapses the form again.
    ''' </summary>
    Private Sub Friend_Index_018_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_018_Entry - 1).Status = "N" _
                    Or dtIndex(dtIndex_Form_018_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_018_Entry - 1).Width
                    dtIndex(dtIndex_Form_018_Entry - 1).Mode = "O"
                End If
            Case "Mente"
            Case Else
        End Select
    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button is disabled while the launch or toggle runs, which blocks further clicks
        ' until it finishes; in any other Proc mode it is just re-enabled.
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
    ''' For "A" and "H" the target is started according to ID; "D", "N" and "Z" only show a warning.
    ''' History is updated only after Process.Start succeeds, and every path ends by collapsing the
    ''' form and asking the menu form to close its indexes.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim ptProcess As New ProcessStartInfo
        Select Case dtIndex(dtIndex_Form_018_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_018_Entry - 1).ID
                    Case "F", "W"
                        ' Option 29 = 0 saves the folder into dtOption_Folder_01 through the
                        ' registry module and starts Friend_of_Filer.exe from dcProgram_Home_Dir
                        ' with "1 REG"; any other value opens the folder in Explorer. A failure
                        ' shows a 350-pixel warning at the form's right edge.
                        If dtOption_Select_29 = 0 Then
                            dtOption_Folder_01 = dtIndex(dtIndex_Form_018_Entry - 1).Path
                            Call Friend_Module_Registry_Sub_Folder_Save()
                            ptProcess.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                            ptProcess.Arguments = "1 REG"
                            Try
                                Process.Start(ptProcess)
                                dtHistory_Add_Path = dtIndex(dtIndex_Form_018_Entry - 1).Path
                                Call Friend_Module_History_Data_Update()
                            Catch ex As Exception
                                dtShort_Msg_Top = Me.Top
                                dtShort_Msg_Left = Me.Left + Me.Width
                                dtShort_Msg_Width = 350
                                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                    "登録されたフォルダにアクセスできません。"
                                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                            End Try
                        Else
                            Try
                                Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_018_Entry - 1).Path)
                                dtHistory_Add_Path = dtIndex(dtIndex_Form_018_Entry - 1).Path
                                Call Friend_Module_History_Data_Update()
                            Catch ex As Exception
                                dtShort_Msg_Top = Me.Top
                                dtShort_Msg_Left = Me.Left + Me.Width
                                dtShort_Msg_Width = 350
                                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                    "登録されたフォルダにアクセスできません。"
                                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                            End Try
                        End If
                    ' ID "C" opens Control Panel and records no history.
                    Case "C"
                        Try
                            Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf &
                                    "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "L", "U"
                        Try
                            ' "L" and "U" paths are started directly, so the shell's file
                            ' association chooses the program.
                            Process.Start(dtIndex(dtIndex_Form_018_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_018_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                    "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For ID "D" with Image_ID "P", the program path comes from the dtParg_Icon
                    ' entry numbered Image_Number and the entry path is passed in quotes, so a
                    ' path containing spaces arrives as one argument; every other Image_ID opens
                    ' the path in Explorer.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_018_Entry - 1).Image_ID
                            Case "P"
                                ' The shared dtParg_Icon_Entry is overwritten here as a side
                                ' effect of the lookup.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_018_Entry - 1).Image_Number
                                ptProcess.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptProcess.Arguments = """" & dtIndex(dtIndex_Form_018_Entry - 1).Path & """"
                                Try
                                    Process.Start(ptProcess)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_018_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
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
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_018_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_018_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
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
            ' Deleted and unused entries only get a 300-pixel warning beside the form; nothing is
            ' started.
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
            Case Else
        End Select
        ' Runs for every status, including a failed launch and statuses that match no case, so a
        ' Menu click always collapses the tab and closes the index.
        Me.Width = 24
        dtIndex(dtIndex_Form_018_Entry - 1).Mode = "C"
        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Toggles the check flag between "C" and a single space, then redraws so the check icon
    ''' (ImageList item 9) appears or disappears.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_018_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_018_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_018_Entry - 1).Check = "C"
        End If
        Friend_Image_SetUP()
    End Sub
    ''' <summary>
    ''' In Menu mode the icon button toggles by the entry's recorded Mode, not by the form's actual
    ''' width; Mente and other modes ignore it.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_018_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_018_Entry - 1).Width
                    dtIndex(dtIndex_Form_018_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_018_Entry - 1).Mode = "C"
                End If
            Case "Mente"
            Case Else
        End Select
    End Sub
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Right button only: in Menu, used entries open the property form; in Mente, every entry
        ' goes to the maintenance procedure, which turns away unused ones itself.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_018_Entry - 1).Status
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
    ''' Unused entries are refused with a warning and the method exits before the dialog is opened.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If dtIndex(dtIndex_Form_018_Entry - 1).Status = "N" _
            Or dtIndex(dtIndex_Form_018_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf &
                                    "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If
        ' The dialog is given this form's position, and it works on the copies in dtIndex_Update
        ' and dtButton_Edit rather than the entry itself.
        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width
        dtIndex_Update = dtIndex(dtIndex_Form_018_Entry - 1)
        dtButton_Edit = ptButton_Index
        Call Friend_Mente_Index_Update_Form.ShowDialog()
        ' A form shown with ShowDialog is hidden, not disposed, when closed, so it is disposed
        ' explicitly here.
        Call Friend_Mente_Index_Update_Form.Dispose()
        ' Only return "N" writes the edited copies back and asks Folder_Mente_Form to close its
        ' indexes; any other return discards the edits.
        Select Case dtUpdate_Form_Return
            Case "N"
                dtIndex(dtIndex_Form_018_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' The property form is opened modeless with a snapshot of the entry in dtIndex_Property.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        dtIndex_Property = dtIndex(dtIndex_Form_018_Entry - 1)
        Call Friend_Property_Messge_Form.Show()
    End Sub

    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' Only file drops get the Copy effect; other data keeps the default of none, so the cursor
        ' refuses it and DragDrop is not raised.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' The timer is stopped first so a tick pending from an earlier drop cannot run while this
        ' list is rebuilt from zero.
        Friend_Drop_Timer_018.Stop()
        Friend_Drop_Timer_018.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim ptFile_Path() As String =
                       CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' Existing folders are stored with mode "P" and files with "F"; paths that exist as
            ' neither are skipped. The loop stops at the second valid path and marks the status
            ' "O". For example, dropping a folder, a missing file and a file stores the folder and
            ' the file, then exits with a count of 2.
            For Each ptPath In ptFile_Path
                If Directory.Exists(ptPath) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptPath
                ElseIf File.Exists(ptPath) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptPath
                End If
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' The index is built in the Tick handler 500 ms later rather than inside the drop event.
        Friend_Drop_Timer_018.Interval = 500
        Friend_Drop_Timer_018.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer fires once and stops itself. A positive count is clamped to 1, so only the first
    ''' collected path becomes an index entry. dtIndex_Param carries the record through
    ''' New_Index_Make and New_Index_Button_Make and is copied back afterwards.
    ''' </summary>
    Private Sub Friend_Drop_Timer_018_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_018.Tick
        Friend_Drop_Timer_018.Stop()
        Friend_Drop_Timer_018.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The entry is replaced with the new record, but its Anchor is carried over: "A" stays
            ' "A" and any other value becomes "N". The folder maintenance form is then asked to
            ' close its indexes.
            Select Case dtIndex(dtIndex_Form_018_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_018_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_018_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_018_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_018_Entry - 1).Anchor = "N"
            End Select
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' With no usable path, the warning is placed 36 pixels right of the form's left edge,
            ' unlike the other warnings, which start at its right edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
