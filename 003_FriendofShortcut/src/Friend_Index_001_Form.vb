''' <summary>
''' Shows one entry of the shared dtIndex table as a small window with a main button and an image
''' button, placed and sized from that entry's stored Top, Left, Width and Height. The entry number
''' is read from dtIndex_Form_001_Entry when the form loads, and Friend_Image_Button_Edit paints
''' text, colors, font and icon from the entry and its dtButton_Index record. Other code drives the
''' form by setting dtIndex_Form_001_Mode and then calling Friend_Index_001_Control, while
''' dtIndex_Form_Proc_Mode decides whether a click launches the entry ("Menu") or edits it
''' ("Mente"). The form writes its open or collapsed state back into the entry's Mode field as "O",
''' "C" or "T", and collapsing narrows it to 24 pixels. Dropped files and folders are gathered here
''' and turned into a new entry when a timer fires.
''' </summary>
Public Class Friend_Index_001_Form
    ''' <summary>
    ''' 1-based number of the dtIndex entry this form shows, copied from dtIndex_Form_001_Entry in
    ''' Load; every handler reads dtIndex(ptIndex_Entry - 1).
    ''' </summary>
    Dim ptIndex_Entry As Short
    ''' <summary>
    ''' Number of the dtButton_Index record, starting at 1; nothing in this form changes it.
    ''' </summary>
    Dim ptButton_Entry As Short = 1
    ''' <summary>
    ''' Holds the text lines for the main button. It is filled from dtButton_Index in Load and
    ''' replaced by dtButton_Edit after the update dialog returns "N".
    ''' </summary>
    Dim ptButton_Index As Dummy_Button

    ''' <summary>
    ''' Load copies the entry number only once, so dtIndex_Form_001_Entry must be set before the
    ''' form is shown. Colors and geometry are applied first, then the buttons are painted, and only
    ''' then does the start mode decide whether the window stays open or collapses.
    ''' </summary>
    Private Sub Friend_Index_001_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim wAction As String
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ptIndex_Entry = dtIndex_Form_001_Entry
        ' dtIndex is zero-based while entry numbers start at 1, so entry 3 reads dtIndex(2);
        ' ptIndex_Entry must therefore be 1 or more.
        Me.Top = dtIndex(ptIndex_Entry - 1).Top
        Me.Left = dtIndex(ptIndex_Entry - 1).Left
        Me.Width = dtIndex(ptIndex_Entry - 1).Width
        Me.Height = dtIndex(ptIndex_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_001_Proc"
        ' With ptButton_Entry at 1 this takes dtButton_Index(0). The record supplies Button_01 to
        ' Button_04 to Friend_Image_Button_Edit, so it must be set before that call.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Call Friend_Image_Button_Edit()
        ' A "C" start narrows the window to 24 pixels and marks the entry collapsed. An "O" start
        ' keeps the stored width unless the entry is an unused "N" or "Z" slot in "Menu" with
        ' dtOption_Select_49 = 1. Any other mode value leaves Mode untouched.
        Select Case dtIndex_Form_001_Mode
            Case "C"
                Me.Width = 24
                dtIndex(ptIndex_Entry - 1).Mode = "C"
            Case "O"
                Select Case dtIndex(ptIndex_Entry - 1).Status
                    Case "N", "Z"
                        wAction = dtIndex_Form_Proc_Mode
                        Select Case wAction
                            Case "Menu"
                                ' In "Menu" mode unused slots never accept drops.
                                ' dtOption_Select_49 chooses whether they start open (0) or
                                ' collapsed (1); any other value keeps the stored width and leaves
                                ' Mode as it was.
                                Me.Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(ptIndex_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(ptIndex_Entry - 1).Mode = "C"
                                End Select

                            Case "Mente"
                                ' In "Mente" mode a "N" slot accepts drops and a "Z" slot does
                                ' not, and the entry stays open either way.
                                Select Case dtIndex(ptIndex_Entry - 1).Status
                                    Case "N"
                                        Me.Friend_Index_Button.AllowDrop = True
                                    Case Else
                                        Me.Friend_Index_Button.AllowDrop = False
                                End Select
                                dtIndex(ptIndex_Entry - 1).Mode = "O"
                        End Select

                    ' Entries in use open at full width, and their AllowDrop setting is not
                    ' changed here.
                    Case Else
                        dtIndex(ptIndex_Entry - 1).Mode = "O"
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Command entry point: callers set dtIndex_Form_001_Mode to a one-letter command and then call
    ''' this. The window first goes back to the entry's stored geometry, so a collapsed form returns
    ''' to full width before the command is applied.
    ''' </summary>
    Public Sub Friend_Index_001_Control()
        Dim wAction As String
        Me.Top = dtIndex(ptIndex_Entry - 1).Top
        Me.Left = dtIndex(ptIndex_Entry - 1).Left
        Me.Width = dtIndex(ptIndex_Entry - 1).Width
        Me.Height = dtIndex(ptIndex_Entry - 1).Height
        Select Case dtIndex_Form_001_Mode
            Case "O"
                Me.Width = dtIndex(ptIndex_Entry - 1).Width
                ' Follows the same rules as Load, except the drop permission is first set from the
                ' status and "Menu" then overrides it. For example, a "N" slot in "Menu" first
                ' gets True and then False.
                Select Case dtIndex(ptIndex_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex(ptIndex_Entry - 1).Status
                            Case "N"
                                Me.Friend_Index_Button.AllowDrop = True
                            Case Else
                                Me.Friend_Index_Button.AllowDrop = False
                        End Select
                        wAction = dtIndex_Form_Proc_Mode
                        Select Case wAction
                            Case "Menu"
                                Me.Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(ptIndex_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(ptIndex_Entry - 1).Mode = "C"
                                End Select

                            Case "Mente"
                                dtIndex(ptIndex_Entry - 1).Mode = "O"
                        End Select

                    Case Else
                        dtIndex(ptIndex_Entry - 1).Mode = "O"
                End Select
            ' "S" only recolors the main button with the selection colors and keeps the size
            ' restored above.
            Case "S"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' "R" repaints text, colors and icon from the current contents of the entry.
            Case "R"
                Friend_Image_Button_Edit()

            Case "C"
                Me.Width = 24
                dtIndex(ptIndex_Entry - 1).Mode = "C"

            ' "E" marks the entry open and raises the button's click through PerformClick. The
            ' same "Menu" or "Mente" action then runs as for a user click.
            Case "E"
                dtIndex(ptIndex_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()


            ' "T" records the termination in the entry before closing, so the state stays visible
            ' to other code after this form is disposed.
            Case "T"
                dtIndex(ptIndex_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()

            ' "P" and "Q" are accepted but change nothing beyond the geometry reset above.
            Case "P", "Q"


        End Select

    End Sub

    ''' <summary>
    ''' Repaints both buttons from the entry. The font size comes from dtOption_Select_25 and the
    ''' text lines come from ptButton_Index by Index_Type. Colors depend on Status and Color_Mode,
    ''' the icon on Check, Status and Image_ID, and the image button's backdrop on Anchor.
    ''' </summary>
    Private Sub Friend_Image_Button_Edit()
        Dim wColor_Entry As Integer
        Dim wImage_Entry As Integer
        Dim wF_Font As Font = Me.Friend_Index_Button.Font
        Dim wI_Font As Font = Me.Friend_Index_Image_Button.Font
        ' Values 0, 1 and 2 give bold text at 9, 9.5 and 10 points. Any other value is reset to 0
        ' in the shared option too, so later readers see the corrected setting.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(wF_Font.FontFamily, 9, FontStyle.Bold)

            Case 1
                Me.Friend_Index_Button.Font = New Font(wF_Font.FontFamily, 9.5, FontStyle.Bold)

            Case 2
                Me.Friend_Index_Button.Font = New Font(wF_Font.FontFamily, 10, FontStyle.Bold)

            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(wF_Font.FontFamily, 9, FontStyle.Bold)

        End Select

        Me.Friend_Index_Image_Button.Font = New Font(wI_Font.FontFamily, 5.25)
        ' New Font objects replace the old ones, which are then disposed. The reference check
        ' keeps a font that is still assigned to the control from being disposed.
        If wF_Font IsNot Me.Friend_Index_Button.Font Then wF_Font.Dispose()
        If wI_Font IsNot Me.Friend_Index_Image_Button.Font Then wI_Font.Dispose()
        ' "A", "H" and "D" are registered entries painted from their own data, and "N" and "Z" are
        ' blank slots painted from dtIndex_Not_Use. Other statuses leave text, colors and icon as
        ' they were.
        Select Case dtIndex(ptIndex_Entry - 1).Status
            Case "A", "H", "D"
                ' Every type starts with Button_01 and Button_02 on two lines. "M" adds at most
                ' one more line, while "L" and "X" can add Button_04 and then Button_03, giving up
                ' to four lines. An unknown type leaves the previous text.
                Select Case dtIndex(ptIndex_Entry - 1).Index_Type
                    Case "S"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02

                    Case "M"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        ' For "M", Comment_Line is read only when Fuka_Line is "N". With both set
                        ' to "Y" the text is Button_01, Button_02 and Button_04.
                        Select Case dtIndex(ptIndex_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(ptIndex_Entry - 1).Comment_Line
                                    Case "N"

                                    Case "Y"
                                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03

                                End Select

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04

                        End Select

                    Case "L"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(ptIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04

                        End Select
                        Select Case dtIndex(ptIndex_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03

                        End Select

                    Case "X"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(ptIndex_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04

                        End Select
                        Select Case dtIndex(ptIndex_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03

                        End Select

                End Select

                Select Case dtIndex(ptIndex_Entry - 1).Status
                    Case "A"
                        ' Color_Mode "N" picks a preset pair by ID: folder colors for "F" and "W",
                        ' shortcut colors for "C", "L" and "U", and file colors otherwise. "S"
                        ' uses the entry's own color numbers, and any other mode keeps the current
                        ' colors.
                        Select Case dtIndex(ptIndex_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(ptIndex_Entry - 1).ID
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
                                ' Color_B_No and Color_F_No are 1-based numbers into
                                ' dtIndex_Color, and 0 keeps the current color. For example,
                                ' Color_B_No = 4 builds the back color from the A, R, G and B
                                ' fields of dtIndex_Color(3).
                                If dtIndex(ptIndex_Entry - 1).Color_B_No > 0 Then
                                    wColor_Entry = dtIndex(ptIndex_Entry - 1).Color_B_No
                                    Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(wColor_Entry - 1).Color_A_No, dtIndex_Color(wColor_Entry - 1).Color_R_No, dtIndex_Color(wColor_Entry - 1).Color_G_No, dtIndex_Color(wColor_Entry - 1).Color_B_No)
                                End If
                                If dtIndex(ptIndex_Entry - 1).Color_F_No > 0 Then
                                    wColor_Entry = dtIndex(ptIndex_Entry - 1).Color_F_No
                                    Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(wColor_Entry - 1).Color_A_No, dtIndex_Color(wColor_Entry - 1).Color_R_No, dtIndex_Color(wColor_Entry - 1).Color_G_No, dtIndex_Color(wColor_Entry - 1).Color_B_No)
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

                ' Image_Number is also 1-based, into whichever table Image_ID selects below; it is
                ' used only on that path.
                wImage_Entry = dtIndex(ptIndex_Entry - 1).Image_Number
                ' A checked entry ("C") shows image 9 of the main form's image list, which
                ' overrides everything else, and a deleted entry shows image 7. Otherwise Image_ID
                ' selects dtIcon_ABC, dtIcon_Folder, dtImage or dtParg_Icon, and any other ID
                ' clears the icon.
                Select Case dtIndex(ptIndex_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)

                    Case Else
                        Select Case dtIndex(ptIndex_Entry - 1).Status
                            Case "D"
                                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)

                            Case Else
                                Select Case dtIndex(ptIndex_Entry - 1).Image_ID
                                    Case "A"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wImage_Entry - 1).Image
                                    Case "F"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wImage_Entry - 1).Image
                                    Case "I"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtImage(wImage_Entry - 1).Image
                                    Case "P"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wImage_Entry - 1).Image
                                    Case Else
                                        Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select

                        End Select

                End Select

            ' "N" slots take their text, colors, icon and alignment from dtIndex_Not_Use.
            Case "N"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Me.Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(ptIndex_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)

                    Case Else
                        ' Index_Icon_Mode "S" shows the shared blank-slot icon and any other mode
                        ' shows none; the check mark above still takes precedence.
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image

                            Case Else
                                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select

                End Select

                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter

                    Case Else
                        Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft

                End Select

            ' "Z" shares the blank-slot text, icon and alignment but takes the delete colors.
            Case "Z"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(ptIndex_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)

                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image

                            Case Else
                                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select

                End Select

                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter

                    Case Else
                        Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft

                End Select

        End Select

        ' Runs for every status: an "A" anchor gives the image button a gray backdrop and anything
        ' else gives black.
        Select Case dtIndex(ptIndex_Entry - 1).Anchor
            Case "A"
                Me.Friend_Index_Image_Button.BackColor = Color.Gray

            Case Else
                Me.Friend_Index_Image_Button.BackColor = Color.Black

        End Select

        ' The image button shows only its background image, so its text is cleared on every
        ' repaint.
        Me.Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' In "Menu", hovering over the form or either button reopens an in-use entry to its stored
    ''' width. Blank slots, and every entry in "Mente" mode, are left as they are.
    ''' </summary>
    Private Sub Friend_Index_001_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Dim wAction As String
        wAction = dtIndex_Form_Proc_Mode
        Select Case wAction
            Case "Menu"
                If dtIndex(ptIndex_Entry - 1).Status = "N" Or
                            dtIndex(ptIndex_Entry - 1).Status = "Z" Then

                Else
                    Me.Width = dtIndex(ptIndex_Entry - 1).Width
                    dtIndex(ptIndex_Entry - 1).Mode = "O"
                End If

            Case "Mente"

        End Select

    End Sub

    ''' <summary>
    ''' The button is disabled while the action runs and re-enabled after it returns. "Menu"
    ''' launches the entry, "Mente" toggles its check mark, and other modes do nothing.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Me.Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()

            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()

        End Select

        Me.Friend_Index_Button.Enabled = True

    End Sub

    ''' <summary>
    ''' Starts whatever the entry points at, chosen by ID. The path is recorded through
    ''' Friend_Module_History_Data_Update only when the start call returns without an exception.
    ''' Failures and refusals are reported through Friend_Short_Msg_Form, and the form collapses
    ''' afterwards in every case.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim Start_Info_01 As New System.Diagnostics.ProcessStartInfo
        Dim wResult_msg As String
        Select Case dtIndex(ptIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(ptIndex_Entry - 1).ID
                    Case "F", "W"
                        ' When dtOption_Select_29 is 0, folders open in Friend_of_Filer.exe from
                        ' dcProgram_Home_Dir with the arguments "1 REG", which contain no path.
                        ' The folder is first saved through dtOption_Folder_01 and
                        ' Friend_Module_Registry_Sub_Folder_Save. Any other value opens the folder
                        ' in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(ptIndex_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                Start_Info_01.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                Start_Info_01.Arguments = "1" & " REG"
                                dtHistory_Add_Path = dtOption_Folder_01
                                Try
                                    System.Diagnostics.Process.Start(Start_Info_01)
                                    dtHistory_Add_Path = dtIndex(ptIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    wResult_msg = ex.Message
                                    ' The message box is placed at this form's top with its left
                                    ' edge at this form's right edge, 350 pixels wide. It shows
                                    ' fixed text rather than the exception text.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else
                                Try
                                    ' The path is wrapped in quotes so that a path containing
                                    ' spaces reaches Explorer as one argument.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", ControlChars.Quote & dtIndex(ptIndex_Entry - 1).Path & ControlChars.Quote)
                                    dtHistory_Add_Path = dtIndex(ptIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    wResult_msg = ex.Message
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                        End Select

                    Case "C"
                        Try
                            ' "C" entries open the Control Panel. No path is used, and nothing is
                            ' added to the history.
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            wResult_msg = ex.Message
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf & "コントロールパネルにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "L", "U"
                        Try
                            ' "L" and "U" pass the stored path directly to Process.Start and
                            ' record it in the history if that succeeds.
                            System.Diagnostics.Process.Start(dtIndex(ptIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(ptIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            wResult_msg = ex.Message
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    ' For a "D" ID with Image_ID "P", the program to run is the path of the
                    ' dtParg_Icon record that also supplies the icon, and the entry's path is
                    ' passed to it in quotes. For example, Image_Number 2 runs
                    ' dtParg_Icon(1).Path. The shared dtParg_Icon_Entry is updated as a side
                    ' effect.
                    Case "D"
                        Select Case dtIndex(ptIndex_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(ptIndex_Entry - 1).Image_Number
                                Start_Info_01.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                Start_Info_01.Arguments = ControlChars.Quote & dtIndex(ptIndex_Entry - 1).Path & ControlChars.Quote
                                Try
                                    System.Diagnostics.Process.Start(Start_Info_01)
                                    dtHistory_Add_Path = dtIndex(ptIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    wResult_msg = ex.Message
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", ControlChars.Quote & dtIndex(ptIndex_Entry - 1).Path & ControlChars.Quote)
                                    dtHistory_Add_Path = dtIndex(ptIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    wResult_msg = ex.Message
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                        End Select

                End Select

                If wResult_msg = "" Then
                Else
                End If

            ' Deleted entries are not launched; a 300-pixel warning appears instead.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            ' Blank slots also only show a warning.
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "未登録のエントリです。"
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' Runs after every branch, including failures: the form collapses, the entry is marked
        ' collapsed, and Friend_Menu_Form is called through Friend_Public_Sub_Index_Close_Reqest.
        Me.Width = 24
        dtIndex(ptIndex_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles the check mark between "C" and a single space, then repaints so that image 9 appears
    ''' or the normal icon returns.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()

        If dtIndex(ptIndex_Entry - 1).Check = "C" Then
            dtIndex(ptIndex_Entry - 1).Check = " "
        Else
            dtIndex(ptIndex_Entry - 1).Check = "C"
        End If
        Call Friend_Image_Button_Edit()

    End Sub

    ''' <summary>
    ''' In "Menu", the image button toggles between the stored width and the 24-pixel collapsed
    ''' width, and the entry's Mode tells which state it is in.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim wAction As String
        wAction = dtIndex_Form_Proc_Mode
        Select Case wAction
            Case "Menu"
                If dtIndex(ptIndex_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(ptIndex_Entry - 1).Width
                    dtIndex(ptIndex_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(ptIndex_Entry - 1).Mode = "C"
                End If

            Case "Mente"

        End Select

    End Sub

    ''' <summary>
    ''' Only the right button is handled here. In "Menu", in-use entries open the property view and
    ''' blank slots are ignored; in "Mente", the update dialog opens.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(ptIndex_Entry - 1).Status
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
    ''' Blank slots ("N" or "Z") cannot be edited and get a warning instead. Otherwise the form's
    ''' position, the entry and its button record go into shared variables and the update form runs
    ''' modally. Only a return code of "N" writes dtIndex_Update and dtButton_Edit back and calls
    ''' Folder_Mente_Form.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        If dtIndex(ptIndex_Entry - 1).Status = "N" Or
                    dtIndex(ptIndex_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf & "未使用のインデックスはメンテナンスできません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(ptIndex_Entry - 1)
            dtButton_Edit = ptButton_Index
            Friend_Mente_Index_Update_Form.ShowDialog()
            ' ShowDialog blocks until the dialog closes, so dtUpdate_Form_Return has already been
            ' set when it is read below.
            Friend_Mente_Index_Update_Form.Dispose()
            Select Case dtUpdate_Form_Return
                Case "N"
                    dtIndex(ptIndex_Entry - 1) = dtIndex_Update
                    ptButton_Index = dtButton_Edit
                    Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

                Case Else


            End Select

        End If

    End Sub

    ''' <summary>
    ''' The entry is placed in dtIndex_Property before the non-modal Show call, which returns at
    ''' once; nothing is read back.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        dtIndex_Property = dtIndex(ptIndex_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub

    ''' <summary>
    ''' Only file-system drops get the Copy effect; other data keeps the default effect, which
    ''' refuses the drop.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    ''' <summary>
    ''' Collects the dropped paths into dtDrop_Path and leaves the registration to
    ''' Friend_Drop_Timer_001, so it runs after this drop event has returned. Directories are stored
    ''' with Mode "P" and files with "F"; names that exist as neither are skipped and not counted.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        Friend_Drop_Timer_001.Stop()
        Friend_Drop_Timer_001.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim wFiles() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' Collection stops once two paths are stored, and dtDrop_Index_Status becomes "O". For
            ' example, dropping three files fills entries 1 and 2 and leaves the third unread; a
            ' single usable path keeps the status at "N".
            For Each strFilename As String In wFiles
                If System.IO.Directory.Exists(strFilename) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = strFilename

                ElseIf System.IO.File.Exists(strFilename) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = strFilename

                End If

                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If

            Next

            e.Effect = DragDropEffects.Copy
        End If

        ' The timer was stopped on entry and is restarted here at 100 ms, so a second drop before
        ' the tick replaces the pending one.
        Friend_Drop_Timer_001.Interval = 100
        Friend_Drop_Timer_001.Enabled = True


    End Sub

    ''' <summary>
    ''' The timer is stopped first so that it fires once per drop. When at least one path was
    ''' usable, the count is forced to 1, so only the first dropped path is registered even if two
    ''' were collected.
    ''' </summary>
    Private Sub Friend_Drop_Timer_001_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_001.Tick

        Friend_Drop_Timer_001.Stop()
        Friend_Drop_Timer_001.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            ' dtIndex_Param carries the drop record into Friend_Module_New_Index_Make and
            ' Friend_Module_New_Index_Button_Make and back again, so the built result is copied
            ' into dtIndex_Drop afterwards.
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param

            Next

            ' The new data replaces this entry. The anchor stays "A" if it was "A" and becomes "N"
            ' otherwise, so anchoring survives the drop.
            Select Case dtIndex(ptIndex_Entry - 1).Anchor
                Case "A"
                    dtIndex(ptIndex_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(ptIndex_Entry - 1).Anchor = "A"

                Case Else
                    dtIndex(ptIndex_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(ptIndex_Entry - 1).Anchor = "N"

            End Select

            ' Folder_Mente_Form is called through Friend_Public_Sub_Index_Close_Reqest once this
            ' entry has been replaced.
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

        Else
            ' When nothing usable was dropped, the warning is placed 36 pixels to the right of
            ' this form's left edge instead of beside its full width.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If

    End Sub

End Class
