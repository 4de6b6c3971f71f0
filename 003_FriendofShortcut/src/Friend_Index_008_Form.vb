''' <summary>
''' Shows one shortcut entry as a small window with two buttons: a wide text button that runs or
''' checks the entry, and an image button that folds the window to 24 pixels wide or opens it to its
''' stored width. Every handler reads and writes the same record, dtIndex(dtIndex_Form_008_Entry -
''' 1), in the shared Friend_Module_Table, plus the caption record held in ptButton_Index.
''' dtIndex_Form_Proc_Mode switches between Menu behavior (launching and folding) and Mente behavior
''' (check toggling, the edit dialog and drag-and-drop replacement). Load places and draws the
''' window through Friend_Image_SetUP, and outside code then drives it with a mode letter through
''' Friend_Index_008_Control. A drop is only recorded by the DragDrop handler, and the timer applies
''' it half a second later by rebuilding the record.
''' </summary>
Public Class Friend_Index_008_Form
    ''' <summary>
    ''' Fixed 1-based slot of this form in dtButton_Index. Load subtracts one to reach the array
    ''' element, so this number must match the position of this form's captions in that array.
    ''' </summary>
    Dim ptButton_Entry As Int16 = 8
    ''' <summary>
    ''' Caption lines for this entry. Load fills it, Friend_Image_SetUP builds the button text from
    ''' it, and the right-click edit swaps it through dtButton_Edit. It must be loaded before the
    ''' first Friend_Image_SetUP call.
    ''' </summary>
    Dim ptButton_Index As Friend_Module_Table.Dummy_Button


    ''' <summary>
    ''' Every record access subtracts one because dtIndex_Form_008_Entry is 1-based, so that entry
    ''' number must be at least 1 before this form loads. The order is colors, then geometry, then
    ''' captions, then drawing, then the open or folded decision.
    ''' </summary>
    Private Sub Friend_Index_008_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        Me.ForeColor = Friend_Module_Table.dtOption_Color_Form_Font
        ' Form-level colors come from the options. The buttons get their own colors later in
        ' Friend_Image_SetUP.
        Me.BackColor = Friend_Module_Table.dtOption_Color_Form_Color
        '
        Me.Top = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Top
        Me.Left = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Left
        Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Width
        Me.Height = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Height
        '
        Me.Text = "Friend of Shortcut_Index_008_Proc"
        '
        ptButton_Index = Friend_Module_Table.dtButton_Index(ptButton_Entry - 1)
        '
        Call Friend_Image_SetUP()
        '
        Select Case Friend_Module_Table.dtIndex_Form_008_Mode
            ' S and R need nothing beyond the drawing already done, and the stored Mode is left as
            ' it was.
            Case "S"
            Case "R"
            Case "C"
                ' C folds the window to 24 pixels and records the folded state as Mode C in the
                ' record.
                Me.Width = 24
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "C"
            ' O opens the window. Entries with status N or Z (shown with the not-in-use text)
            ' follow extra rules that depend on the processing mode.
            Case "O"
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status
                    Case "N", "Z"
                        ' In Menu mode an unused entry never accepts drops. dtOption_Select_49
                        ' decides whether it stays open (0) or folds to 24 pixels (1). Any other
                        ' value keeps the stored width and leaves Mode untouched.
                        Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                Select Case Friend_Module_Table.dtOption_Select_49
                                    Case 0
                                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode an N entry can be filled by dropping a file or
                                ' folder on it, while a Z entry cannot. Both are marked open.
                                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "O"
                        End Select
                    ' Registered entries are always marked open here, whatever the processing
                    ' mode.
                    Case Else
                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Outside code calls this after setting dtIndex_Form_008_Mode to one letter. It first resets
    ''' position and size from the record, so a folded window is reopened unless the chosen branch
    ''' folds it again. Unknown letters only do that reset.
    ''' </summary>
    Public Sub Friend_Index_008_Control()
        Me.Top = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Top
        Me.Left = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Left
        Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Width
        Me.Height = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Height
        '
        Select Case Friend_Module_Table.dtIndex_Form_008_Mode
            ' O reopens the window with the same rules as Load. Drop permission is decided before
            ' the Menu/Mente split, and with dtOption_Select_49 set to 1 an unused entry in Menu
            ' mode folds again right away.
            Case "O"
                Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Width
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status = "N" AndAlso Friend_Module_Table.dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case Friend_Module_Table.dtOption_Select_49
                                    Case 0
                                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "O"
                End Select
            ' S only repaints the text button with the selection colors and does not touch the
            ' record. Its own colors come back with the next R or any other Friend_Image_SetUP
            ' call.
            Case "S"
                Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Select_Font

            ' R redraws the font, text, colors and image from the current record and options, so
            ' changes made elsewhere in the table appear.
            Case "R"
                Call Friend_Image_SetUP()
            ' C folds the window and records Mode C, just as in Load.
            Case "C"
                Me.Width = 24
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "C"
            ' E marks the entry open and then raises the same Click handler a user click would. In
            ' Menu mode that runs the entry, and the window folds back to Mode C at the end.
            Case "E"
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' T records Mode T and closes the form. The form is also disposed, so this instance
            ' must not be used after this branch.
            Case "T"
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            ' P and Q are accepted letters but change nothing beyond the geometry reset above.
            Case "P"
            Case "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the look of both buttons from the record and the options: font size, caption lines,
    ''' colors, icon and image-button background. Load calls it, as do Control on R and each check
    ''' toggle in Mente mode.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptImage_Color_No As Integer
        Dim ptFont_A As Font
        Dim ptFont_B As Font
        'Option 設定情報の更新
        ptFont_A = Friend_Index_Button.Font
        ' The current fonts are kept so that their FontFamily can be reused for the new fonts and
        ' the old Font objects can be disposed once they are replaced.
        ptFont_B = Friend_Index_Image_Button.Font
        '
        Select Case Friend_Module_Table.dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptFont_A.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptFont_A.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptFont_A.FontFamily, 10, FontStyle.Bold)
            Case Else
                Friend_Module_Table.dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptFont_A.FontFamily, 9, FontStyle.Bold)
        End Select
        '
        Friend_Index_Image_Button.Font = New Font(ptFont_B.FontFamily, 5.25)
        ' An old font is disposed only when it is no longer the one assigned to its button, so a
        ' font still in use is never released.
        If ptFont_A IsNot Friend_Index_Button.Font Then ptFont_A.Dispose()
        If ptFont_B IsNot Friend_Index_Image_Button.Font Then ptFont_B.Dispose()
        '
        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status
            ' A, D and H are registered entries whose text comes from ptButton_Index. N and Z use
            ' the shared dtIndex_Not_Use settings. Any other status leaves the text, colors and
            ' icon as they were, and only the anchor color and the empty image-button text below
            ' are applied.
            Case "A", "D", "H"
                ' Every known type starts with Button_01 and Button_02 on two lines. S stops
                ' there, M adds at most one more line, and L and X may add two. An unknown
                ' Index_Type leaves the text unchanged.
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Index_Type
                    Case "S"
                        'Text_Line_1
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    Case "M"
                        'Text_Line_1
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        ' For M, Fuka_Line takes priority over Comment_Line. With Fuka_Line Y and
                        ' Comment_Line Y only Button_04 is added, giving three lines, because
                        ' Comment_Line is checked only when Fuka_Line is N.
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Comment_Line
                                    Case "N" 'No_End_Line
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                    ' L and X test both flags one after another. With both set to Y the button
                    ' shows four lines in the order Button_01, Button_02, Button_04, Button_03.
                    Case "L"
                        'Text_Line_1
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        'Text_Line_1
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select
                'Color_Image_Button
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status
                    ' Only status A can use entry-specific colors. Color_Mode N takes a fixed
                    ' option pair by ID (F or W, C or L or U, anything else), S uses color numbers
                    ' into dtIndex_Color, and any other Color_Mode keeps the current colors.
                    Case "A"
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Color_Mode
                            Case "N"
                                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).ID
                                    Case "F", "W"
                                        'Color_Back
                                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Folder_Back
                                        'Color_Font
                                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Folder_Font
                                    Case "C", "L", "U"
                                        'Color_Back
                                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Shcat_Button
                                        'Color_Font
                                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        'Color_Back
                                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_File_Back
                                        'Color_Font
                                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                'Color_Back
                                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Color_B_No > 0 Then
                                    ptImage_Color_No = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(Friend_Module_Table.dtIndex_Color(ptImage_Color_No - 1).Color_A_No, Friend_Module_Table.dtIndex_Color(ptImage_Color_No - 1).Color_R_No, Friend_Module_Table.dtIndex_Color(ptImage_Color_No - 1).Color_G_No, Friend_Module_Table.dtIndex_Color(ptImage_Color_No - 1).Color_B_No)
                                End If
                                'Color_Font
                                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Color_F_No > 0 Then
                                    ' The font color works the same way through Color_F_No.
                                    ' ptImage_Color_No is reused for both and then overwritten
                                    ' with Image_Number below.
                                    ptImage_Color_No = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(Friend_Module_Table.dtIndex_Color(ptImage_Color_No - 1).Color_A_No, Friend_Module_Table.dtIndex_Color(ptImage_Color_No - 1).Color_R_No, Friend_Module_Table.dtIndex_Color(ptImage_Color_No - 1).Color_G_No, Friend_Module_Table.dtIndex_Color(ptImage_Color_No - 1).Color_B_No)
                                End If
                        End Select
                    ' Held and deleted entries always take the fixed option colors for their
                    ' status, regardless of Color_Mode.
                    Case "H"
                        'Color_Back
                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Hold_Back
                        'Color_Font
                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Hold_Font
                    Case "D"
                        'Color_Back
                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Delete_Back
                        'Color_Font
                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Delete_Font
                    Case Else
                        'Color_Back
                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Hold_Back
                        'Color_Font
                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Hold_Font
                End Select
                '
                ptImage_Color_No = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Image_Number
                'Image
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Check
                    ' A check mark C shows image 9 of the main form's image list and takes
                    ' priority over everything else. A deleted entry shows image 7. Otherwise
                    ' Image_ID chooses the icon table.
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIcon_ABC(ptImage_Color_No - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIcon_Folder(ptImage_Color_No - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtImage(ptImage_Color_No - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtParg_Icon(ptImage_Color_No - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' N entries take their text, colors, icon and alignment from dtIndex_Not_Use. The
            ' registered branch never sets TextAlign, so an alignment set here stays if the status
            ' later changes while this form is open.
            Case "N"
                Friend_Index_Button.Text = Friend_Module_Table.dtIndex_Not_Use.Index_Text
                'Color_Back
                Friend_Index_Button.BackColor = Friend_Module_Table.dtIndex_Not_Use.Index_Color
                'Color_Font
                Friend_Index_Button.ForeColor = Friend_Module_Table.dtIndex_Not_Use.Index_Color_Font
                ' The check mark still takes priority over the not-in-use icon. The icon is shown
                ' only when Index_Icon_Mode is S.
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Check
                    Case "C"
                        'Image
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                ' Index_Text_Mode C centers the not-in-use text, and any other value aligns it
                ' left.
                If Friend_Module_Table.dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
            ' Z uses the same not-in-use text, icon and alignment as N but paints with the delete
            ' colors.
            Case "Z"
                Friend_Index_Button.Text = Friend_Module_Table.dtIndex_Not_Use.Index_Text
                'Color_Back
                Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Delete_Back
                'Color_Font
                Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Delete_Font
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Check
                    Case "C"
                        'Image
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                If Friend_Module_Table.dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
        End Select
        ' For every status the image button's background shows the anchor flag, gray for A and
        ' black otherwise. Its text is cleared so that only the image shows.
        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Anchor = "A" Then
            Friend_Index_Image_Button.BackColor = Color.Gray
        Else
            Friend_Index_Image_Button.BackColor = Color.Black
        End If
        Friend_Index_Image_Button.Text = ""
        '
    End Sub

    ''' <summary>
    ''' Hovering over either button or the form reopens a registered entry in Menu mode to its
    ''' stored width. N and Z entries stay as they are, and in Mente mode nothing happens.
    ''' </summary>
    Private Sub Friend_Index_008_Form_MouseEnter(sender As Object, e As EventArgs) Handles Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter, MyBase.MouseEnter
        Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
            Case "Menu"
                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status = "N" Or Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Width
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
    End Sub

    ''' <summary>
    ''' The text button is disabled while the Menu or Mente handling runs and enabled again
    ''' afterwards. Any processing mode other than those two only does the disable and enable.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Friend_Index_Button.Enabled = False
        '
        Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select
        '
        Friend_Index_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs whatever the entry points to, chosen by Status and then ID. Whatever the outcome,
    ''' including failed starts, deleted or unused entries and unknown statuses, it ends by folding
    ''' the window and calling the menu form's close request.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim ProcessInfo_Shortcut As New System.Diagnostics.ProcessStartInfo()
        '
        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status
            Case "A", "H"
                Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).ID
                    Case "F", "W"
                        ' For folder IDs, dtOption_Select_29 0 hands the folder to
                        ' Friend_of_Filer.exe through the saved settings, and any other value
                        ' opens it in Explorer.
                        Select Case Friend_Module_Table.dtOption_Select_29
                            Case 0
                                '終了時の情報保存から起動
                                Friend_Module_Table.dtOption_Folder_01 = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Path
                                Call Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()
                                ' The program is looked up in dcProgram_Home_Dir, not on the
                                ' search path.
                                ProcessInfo_Shortcut.FileName = Friend_Module_Table.dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ProcessInfo_Shortcut.Arguments = "1" & " " & "REG"
                                Try
                                    ' History is written only after Process.Start returns without
                                    ' an exception, so a failed start adds no history entry.
                                    System.Diagnostics.Process.Start(ProcessInfo_Shortcut)
                                    '履歴書き込み
                                    Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Warnings are placed level with this window's top edge and
                                    ' just right of its current width, 350 pixels wide for launch
                                    ' failures.
                                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                                    Friend_Module_Table.dtShort_Msg_Width = 350
                                    Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                '直接エクスプローラー呼び出しで起動
                                Try
                                    ' Explorer gets the stored path as its argument, and history
                                    ' is updated only when the start succeeds.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Path)
                                    '履歴書き込み
                                    Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                                    Friend_Module_Table.dtShort_Msg_Width = 350
                                    Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    Case "C"
                        'システム起動 - Contorol_Panel
                        Try
                            ' The control panel is started without a path and without a history
                            ' entry.
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            Friend_Module_Table.dtShort_Msg_Top = Me.Top
                            Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                            Friend_Module_Table.dtShort_Msg_Width = 350
                            Friend_Module_Table.dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "L", "U"
                        'アプリケーション起動
                        Try
                            ' L and U entries start the stored path directly, whatever kind of
                            ' target it is.
                            System.Diagnostics.Process.Start(Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Path)
                            '履歴書き込み
                            Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Path
                            Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            Friend_Module_Table.dtShort_Msg_Top = Me.Top
                            Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                            Friend_Module_Table.dtShort_Msg_Width = 350
                            Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For ID D, Image_ID P opens the path with the program stored in
                        ' dtParg_Icon for this icon number. Any other Image_ID opens it in
                        ' Explorer. dtParg_Icon_Entry is left set to that number as a shared side
                        ' effect.
                        Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Image_ID
                            Case "P"
                                Friend_Module_Table.dtParg_Icon_Entry = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Image_Number
                                ProcessInfo_Shortcut.FileName = Friend_Module_Table.dtParg_Icon(Friend_Module_Table.dtParg_Icon_Entry - 1).Path
                                ' The path is wrapped in double quotes so a path with spaces
                                ' reaches the program as one argument.
                                ProcessInfo_Shortcut.Arguments = """" & Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(ProcessInfo_Shortcut)
                                    '履歴書き込み
                                    Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                                    Friend_Module_Table.dtShort_Msg_Width = 350
                                    Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                '直接エクスプローラー呼び出しで起動
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Path)
                                    '履歴書き込み
                                    Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Path
                                    Call Friend_Module_Access_History.Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    Friend_Module_Table.dtShort_Msg_Top = Me.Top
                                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                                    Friend_Module_Table.dtShort_Msg_Width = 350
                                    Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                        End Select

                End Select
            ' Deleted entries start nothing and only show a 300-pixel warning. The window is still
            ' folded afterwards.
            Case "D"
                'Shortcut_Delete_Mode
                Friend_Module_Table.dtShort_Msg_Top = Me.Top
                Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                Friend_Module_Table.dtShort_Msg_Width = 300
                Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            ' Unused entries likewise show a warning instead of starting anything.
            Case "N", "Z"
                'Shortcut_Not_Use_Mode
                Friend_Module_Table.dtShort_Msg_Top = Me.Top
                Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                Friend_Module_Table.dtShort_Msg_Width = 300
                Friend_Module_Table.dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        '
        Me.Width = 24
        ' The folded state is recorded before the close request, so the record already reads C
        ' when the menu form acts on it.
        Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    ''' <summary>
    ''' In Mente mode a click only toggles this entry's check mark and redraws, so the mark image
    ''' appears or disappears at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        'C_Check
        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Check = "C" Then
            ' Clearing writes a single space rather than an empty string. Drawing tests only for
            ' C, so a space shows no mark.
            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Check = Chr(&H20)
        Else
            Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
        '
    End Sub


    ''' <summary>
    ''' In Menu mode the image button toggles between folded (24 pixels, Mode C) and open (stored
    ''' width, Mode O) based on the recorded Mode, not on the current width. In Mente mode it does
    ''' nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
            Case "Menu"
                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "C" Then
                    Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Width
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select
    End Sub


    ''' <summary>
    ''' Only the right mouse button is handled here. The left button is handled by the Click
    ''' handler.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            '***********************************************************
            Select Case Friend_Module_Table.dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status
                        Case "N", "Z"
                        Case Else
                            ' Unused entries have no properties to show, so a right-click on them
                            ' is ignored in Menu mode.
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
            '***********************************************************
        End If
    End Sub

    ''' <summary>
    ''' The Mente right-click edits this entry in a modal dialog. N and Z entries are refused with a
    ''' warning because there is nothing registered to edit.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status = "N" Or Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Status = "Z" Then
            'Shortcut_Not_Use_Mode
            Friend_Module_Table.dtShort_Msg_Top = Me.Top
            Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
            Friend_Module_Table.dtShort_Msg_Width = 300
            Friend_Module_Table.dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            '移動の為のオフセット計算
            Friend_Module_Table.dtUpdate_Form_Call_Top = Me.Top
            Friend_Module_Table.dtUpdate_Form_Call_Left = Me.Left
            Friend_Module_Table.dtUpdate_Form_Call_Width = Me.Width
            'フォームの移動
            Friend_Module_Table.dtIndex_Update = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1)
            Friend_Module_Table.dtButton_Edit = ptButton_Index
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            'Update or Cancell
            If Friend_Module_Table.dtUpdate_Form_Return = "N" Then
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1) = Friend_Module_Table.dtIndex_Update
                ptButton_Index = Friend_Module_Table.dtButton_Edit
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
            '移動の為のオフセット計算終了
        End If
    End Sub

    ''' <summary>
    ''' The record is placed in dtIndex_Property before the properties window opens. Show is not
    ''' modal, so this form stays usable while it is open.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        Friend_Module_Table.dtIndex_Property = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub

    ''' <summary>
    ''' Only file-list data gets the Copy effect. Any other data leaves the effect unchanged, so it
    ''' cannot be dropped here.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' A new drop first stops the timer pending from an earlier drop, so only the latest drop is
    ''' applied.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        '
        Friend_Drop_Timer_008.Stop()
        Friend_Drop_Timer_008.Enabled = False
        '
        Friend_Module_Table.dtDrop_Index_Status = "N"
        Friend_Module_Table.dtDrop_Index_Use_Entry = 0
        '
        Dim files() As String
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            files = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Dim f As String
            For Each f In files
                ' Existing folders are recorded as P and existing files as F. A path that is
                ' neither is skipped without using a slot.
                If IO.Directory.Exists(f) Then
                    'Pathが存在する場合
                    Friend_Module_Table.dtDrop_Index_Use_Entry = Friend_Module_Table.dtDrop_Index_Use_Entry + 1
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Mode = "P"
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Path = f
                ElseIf IO.File.Exists(f) Then
                    'Pathが存在する場合
                    Friend_Module_Table.dtDrop_Index_Use_Entry = Friend_Module_Table.dtDrop_Index_Use_Entry + 1
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Mode = "F"
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Path = f
                End If
                ' Recording stops at the second valid path and sets the status to O. For example,
                ' dropping a missing path, then a folder, then a file records the folder and the
                ' file, and anything after them is never examined.
                If Friend_Module_Table.dtDrop_Index_Use_Entry > 1 Then
                    Friend_Module_Table.dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            ' Copy is reported for any file-list drop, even when none of its paths were recorded.
            e.Effect = DragDropEffects.Copy
        End If
        '
        Friend_Drop_Timer_008.Interval = 500
        Friend_Drop_Timer_008.Enabled = True
        '
    End Sub


    ''' <summary>
    ''' Applies the recorded drop once. The timer is stopped first so the Tick cannot fire again
    ''' while the record is rebuilt.
    ''' </summary>
    Private Sub Friend_Drop_Timer_008_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_008.Tick
        Dim ptSub_Quantity As Int16
        '
        Friend_Drop_Timer_008.Stop()
        Friend_Drop_Timer_008.Enabled = False
        '
        If Friend_Module_Table.dtDrop_Index_Use_Entry > 0 Then
            '
            Friend_Module_Table.dtDrop_Index_Use_Entry = 1
            ' The count was just forced to 1, so only the first recorded path is applied even when
            ' two were recorded. In the example above only the folder is used.
            ' Friend_Module_Master_Index_Height_Size_Make runs before the new record is made.
            Call Friend_Module_Param.Friend_Module_Master_Index_Height_Size_Make()
            '
            ptSub_Quantity = Friend_Module_Table.dtDrop_Index_Use_Entry
            '
            For Friend_Module_Table.dtDrop_Index_Entry = 1 To ptSub_Quantity
                ' The loop counter is the shared field dtDrop_Index_Entry, not a local. Each pass
                ' copies the path into dtIndex_Drop and hands that record to the Make routines
                ' through dtIndex_Param.
                Friend_Module_Table.dtIndex_Drop(Friend_Module_Table.dtDrop_Index_Entry - 1).Path = Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Entry - 1).Path
                '
                Friend_Module_Table.dtIndex_Param = Friend_Module_Table.dtIndex_Drop(Friend_Module_Table.dtDrop_Index_Entry - 1)
                'Makeサブルーチンのコール
                Call Friend_Module_Drop.Friend_Module_New_Index_Make()
                Call Friend_Module_Drop.Friend_Module_New_Index_Button_Make()
                ' Whatever the two Make routines left in dtIndex_Param is stored back as the
                ' finished drop record.
                Friend_Module_Table.dtIndex_Drop(Friend_Module_Table.dtDrop_Index_Entry - 1) = Friend_Module_Table.dtIndex_Param
            Next
            '
            If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Anchor = "A" Then
                ' The new record replaces this entry completely, but the anchor flag is kept: A
                ' stays A, and any other value becomes N.
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1) = Friend_Module_Table.dtIndex_Drop(0)
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Anchor = "A"
            Else
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1) = Friend_Module_Table.dtIndex_Drop(0)
                Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_008_Entry - 1).Anchor = "N"
            End If
            '
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            ' With no valid path recorded, such as a drop of only missing paths, a warning appears
            ' 36 pixels right of this window's left edge and the entry is left unchanged.
            Friend_Module_Table.dtShort_Msg_Top = Me.Top
            Friend_Module_Table.dtShort_Msg_Left = Me.Left + 36
            Friend_Module_Table.dtShort_Msg_Width = 350
            Friend_Module_Table.dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End If
    End Sub

End Class
