''' <summary>
''' Displays one index entry, chosen by the shared dtIndex_Form_016_Entry, together with button text
''' record 16 of dtButton_Index, and reacts to clicks, right clicks, hovering and file drops on it.
''' Load and Friend_Index_016_Control both position the form from the entry record and then act on
''' the shared request code dtIndex_Form_016_Mode. Friend_Image_SetUP repaints the text, colours and
''' icon from that same record. Behaviour splits on dtIndex_Form_Proc_Mode: in "Menu" a click
''' launches the registered target and collapses the form, while in "Mente" a click toggles a check
''' mark, a right click opens an edit dialog and a drop replaces the entry. The form generally pairs
''' dtIndex(...).Mode with its width, using "C" for the 24-pixel collapsed strip and "O" for the
''' stored full width.
''' </summary>
Public Class Friend_Index_016_Form

    ''' <summary>
    ''' One-based slot in dtButton_Index for this form; the lookup in Load subtracts 1, so 16 reads
    ''' element 15.
    ''' </summary>
    Private ptButton_Entry As Int16 = 16
    ''' <summary>
    ''' Button text record assigned in Load. Friend_Image_SetUP reads its Button_01 to Button_04
    ''' lines, so it must be set before that call. Right_Clock_Proc can replace it with the edited
    ''' dtButton_Edit.
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    Private Sub Friend_Index_016_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim pdIndex_Entry As Int16

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' dtIndex_Form_016_Entry is one-based, so a value of 16 selects dtIndex(15). Every method
        ' repeats this conversion because the entry number is read from the shared variable each
        ' time rather than stored on the form.
        pdIndex_Entry = dtIndex_Form_016_Entry - 1

        ' The stored width read here is the "open" width that later code restores after collapsing
        ' to 24 pixels.
        Me.Top = CType(dtIndex(pdIndex_Entry).Top, Int32)
        Me.Left = CType(dtIndex(pdIndex_Entry).Left, Int32)
        Me.Width = CType(dtIndex(pdIndex_Entry).Width, Int32)
        Me.Height = CType(dtIndex(pdIndex_Entry).Height, Int32)

        Me.Text = "Friend of Shortcut_Index_016_Proc"

        ' This must come before Friend_Image_SetUP, which concatenates this record's lines for
        ' entries with status "A", "D" or "H".
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Friend_Image_SetUP()

        '==============================================================

        Select Case dtIndex_Form_016_Mode
            ' The request code sets the starting state. "C" starts collapsed at 24 pixels, "O"
            ' decides by the entry status, and any other code leaves the stored geometry and Mode
            ' untouched.
            Case = "C"
                Me.Width = 24
                dtIndex(pdIndex_Entry).Mode = "C"
            Case = "O"
                ' For unused entries ("N" or "Z") the state depends on the process mode; every
                ' other status simply opens at the stored width.
                Select Case dtIndex(pdIndex_Entry).Status

                    Case = "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode an unused entry never accepts drops.
                                ' dtOption_Select_49 chooses whether it starts open (0) or
                                ' collapsed (1); any other value keeps the full width and leaves
                                ' Mode unchanged.
                                Friend_Index_Button.AllowDrop = False

                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(pdIndex_Entry).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(pdIndex_Entry).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode only "N" entries accept drops. "Z" entries refuse
                                ' drops but are still shown open.
                                If dtIndex(pdIndex_Entry).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True

                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If

                                dtIndex(pdIndex_Entry).Mode = "O"

                            Case Else

                        End Select
                    Case Else
                        dtIndex(pdIndex_Entry).Mode = "O"
                End Select
            Case Else

        End Select

        '==============================================================


    End Sub
    ''' <summary>
    ''' Called from outside the form after the caller has set dtIndex_Form_016_Mode to request an
    ''' action. Geometry is reloaded from the entry record first, so every request starts from the
    ''' stored position and size, even the requests that otherwise do nothing.
    ''' </summary>
    Public Sub Friend_Index_016_Control()
        Dim pdIndex_Entry As Int16

        pdIndex_Entry = dtIndex_Form_016_Entry - 1

        Me.Top = CType(dtIndex(pdIndex_Entry).Top, Int32)
        Me.Left = CType(dtIndex(pdIndex_Entry).Left, Int32)
        Me.Width = CType(dtIndex(pdIndex_Entry).Width, Int32)
        Me.Height = CType(dtIndex(pdIndex_Entry).Height, Int32)

        Select Case dtIndex_Form_016_Mode
            ' Repeats the open logic of Load but always resets AllowDrop for unused entries, so a
            ' change of process mode between calls takes effect.
            Case Is = "O"

                Me.Width = CType(dtIndex(pdIndex_Entry).Width, Int32)

                Select Case dtIndex(pdIndex_Entry).Status
                    Case = "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(pdIndex_Entry).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True

                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If

                        ' This is the same Menu/Mente choice as in Load: in Menu mode
                        ' dtOption_Select_49 picks open or collapsed, and in Mente mode the entry
                        ' opens.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(pdIndex_Entry).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(pdIndex_Entry).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(pdIndex_Entry).Mode = "O"

                            Case Else

                        End Select
                    ' Entries in use always open at the stored width.
                    Case Else
                        dtIndex(pdIndex_Entry).Mode = "O"
                End Select

            ' "S" only recolours the label with the selection colours, and they stay until a later
            ' repaint sets other colours.
            Case Is = "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' "R" repaints text, colours and icon from the entry record, which the caller may have
            ' changed.
            Case Is = "R"
                Friend_Image_SetUP()

            Case Is = "C"
                Me.Width = 24
                dtIndex(pdIndex_Entry).Mode = "C"

            ' "E" opens the entry and then raises the button's Click, so the same Menu or Mente
            ' processing runs as for a real click. In Menu mode that processing collapses the form
            ' again and asks the menu to close.
            Case Is = "E"
                dtIndex(pdIndex_Entry).Mode = "O"
                Friend_Index_Button.PerformClick()

            ' "T" records Mode "T" before the form is closed and disposed. Nothing on this form
            ' should be used after this request.
            Case Is = "T"
                dtIndex(pdIndex_Entry).Mode = "T"
                Close()
                Dispose()

            ' "P" and "Q" are accepted but do nothing beyond the geometry reload above.
            Case Is = "P", "Q"

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Repaints both buttons from the current entry record: font size from dtOption_Select_25, the
    ''' multi-line label from ptButton_Index, colours from status and colour settings, and the icon
    ''' from one of several image tables. It is called from Load, from Control for "R", and after
    ''' each check toggle in Mente mode.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pcIcon_Entry As Int32
        Dim pdIndex_Entry As Int16
        Dim pdIcon_Image As Image

        Dim pdFriend_Index_Button_Font As Font
        Dim pdFriend_Index_Image_Button_Font As Font

        pdIndex_Entry = dtIndex_Form_016_Entry - 1

        pdFriend_Index_Button_Font = Friend_Index_Button.Font
        pdFriend_Index_Image_Button_Font = Friend_Index_Image_Button.Font

        ' Label size is 9pt for 0, 9.5pt for 1 and 10pt for 2, all bold. Any other value is reset
        ' to 0 in the shared option and treated as 9pt.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(pdFriend_Index_Button_Font.FontFamily, 9.0, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(pdFriend_Index_Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(pdFriend_Index_Button_Font.FontFamily, 10.0, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(pdFriend_Index_Button_Font.FontFamily, 9.0, FontStyle.Bold)
        End Select

        ' The old fonts are disposed only after the new ones are assigned, and only when the
        ' control really holds a different object, so neither control keeps a disposed font.
        Friend_Index_Image_Button.Font = New Font(pdFriend_Index_Image_Button_Font.FontFamily, 5.25)
        If pdFriend_Index_Button_Font IsNot Friend_Index_Button.Font Then pdFriend_Index_Button_Font.Dispose()
        If pdFriend_Index_Image_Button_Font IsNot Friend_Index_Image_Button.Font Then pdFriend_Index_Image_Button_Font.Dispose()

        ' Status decides the source. "A", "D" and "H" build the label from the button record,
        ' while "N" and "Z" use the shared dtIndex_Not_Use settings. Any other status leaves text,
        ' colours and icon as they were and only updates the anchor colour below.
        Select Case dtIndex(pdIndex_Entry).Status
            Case Is = "A", "D", "H"
                ' Index_Type sets the number of lines. "S" shows Button_01 and Button_02 only. "M"
                ' adds Button_04 when Fuka_Line is "Y", otherwise Button_03 when Comment_Line is
                ' "Y", so it shows at most three lines. "L" and "X" can add both, Button_04 before
                ' Button_03, so both flags at "Y" give four lines. Unknown types keep the previous
                ' text.
                Select Case dtIndex(pdIndex_Entry).Index_Type
                    Case = "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    Case = "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(pdIndex_Entry).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                            Case "N"
                                Select Case dtIndex(pdIndex_Entry).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End Select
                        End Select

                    Case = "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(pdIndex_Entry).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(pdIndex_Entry).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                    Case = "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(pdIndex_Entry).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(pdIndex_Entry).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select

                    Case Else
                End Select

                Select Case dtIndex(pdIndex_Entry).Status
                    Case = "A"
                        ' For "A" entries, Color_Mode "N" picks theme colours by ID: "F"/"W" get
                        ' folder colours, "C"/"L"/"U" get shortcut button colours, and anything
                        ' else gets file colours. Color_Mode "S" uses custom colours, and any
                        ' other Color_Mode leaves the colours unchanged.
                        Select Case dtIndex(pdIndex_Entry).Color_Mode
                            Case "N"
                                Select Case dtIndex(pdIndex_Entry).ID
                                    Case = "F", "W"
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case = "C", "L", "U"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                ' Color_B_No and Color_F_No are one-based indexes into
                                ' dtIndex_Color, and 0 keeps the current colour. For example,
                                ' Color_B_No 3 reads dtIndex_Color(2) and builds the colour from
                                ' its A, R, G and B parts.
                                If dtIndex(pdIndex_Entry).Color_B_No > 0 Then
                                    pcIcon_Entry = dtIndex(pdIndex_Entry).Color_B_No

                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(pcIcon_Entry - 1).Color_A_No, dtIndex_Color(pcIcon_Entry - 1).Color_R_No, dtIndex_Color(pcIcon_Entry - 1).Color_G_No, dtIndex_Color(pcIcon_Entry - 1).Color_B_No)

                                End If
                                If dtIndex(pdIndex_Entry).Color_F_No > 0 Then
                                    pcIcon_Entry = dtIndex(pdIndex_Entry).Color_F_No

                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(pcIcon_Entry - 1).Color_A_No, dtIndex_Color(pcIcon_Entry - 1).Color_R_No, dtIndex_Color(pcIcon_Entry - 1).Color_G_No, dtIndex_Color(pcIcon_Entry - 1).Color_B_No)

                                End If

                        End Select

                    Case = "H"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

                    Case = "D"
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                    Case Else
                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

                End Select

                ' Image_Number is one-based in whichever table Image_ID selects below. For
                ' example, Image_ID "F" with Image_Number 5 shows dtIcon_Folder(4).
                pcIcon_Entry = dtIndex(pdIndex_Entry).Image_Number

                ' Icon precedence: a checked entry (Check "C") shows control image 9, a deleted
                ' entry shows image 7, and only otherwise does the entry's own icon appear. An
                ' unknown Image_ID clears the icon.
                Select Case dtIndex(pdIndex_Entry).Check
                    Case Is = "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(pdIndex_Entry).Status
                            Case = "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(pdIndex_Entry).Image_ID
                                    Case Is = "A"
                                        pdIcon_Image = dtIcon_ABC(pcIcon_Entry - 1).Image
                                        Friend_Index_Image_Button.BackgroundImage = pdIcon_Image
                                    Case Is = "F"
                                        pdIcon_Image = dtIcon_Folder(pcIcon_Entry - 1).Image
                                        Friend_Index_Image_Button.BackgroundImage = pdIcon_Image
                                    Case Is = "I"
                                        pdIcon_Image = dtImage(pcIcon_Entry - 1).Image
                                        Friend_Index_Image_Button.BackgroundImage = pdIcon_Image
                                    Case Is = "P"
                                        pdIcon_Image = dtParg_Icon(pcIcon_Entry - 1).Image
                                        Friend_Index_Image_Button.BackgroundImage = pdIcon_Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select

                        End Select

                End Select
            ' "N" and "Z" share the text, icon and alignment settings of dtIndex_Not_Use. "N" also
            ' takes its colours, while "Z" uses the delete colours.
            Case Is = "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                ' The check mark still takes precedence over the unused icon, so an unused entry
                ' toggled in Mente mode shows as checked.
                Select Case dtIndex(pdIndex_Entry).Check
                    Case Is = "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        ' Index_Icon_Mode "S" shows the shared icon image; any other mode shows no
                        ' icon.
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
            Case Is = "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(pdIndex_Entry).Check
                    Case Is = "C"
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

            Case Else

        End Select

        ' The image button background reflects the anchor for every status: grey when Anchor is
        ' "A", black otherwise.
        Select Case dtIndex(pdIndex_Entry).Anchor
            Case Is = "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select

        ' The text is cleared so only the background image shows on the small button.
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' In Menu mode, hovering over either button or the form opens the entry to its stored width
    ''' and sets Mode "O". Unused "N"/"Z" entries are left as they are, and in other modes hovering
    ''' does nothing.
    ''' </summary>
    Private Sub Friend_Index_016_Form_MouseEnter(sender As Object, e As EventArgs) Handles _
        Friend_Index_Button.MouseEnter,
        Friend_Index_Image_Button.MouseEnter,
        MyBase.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If (dtIndex(dtIndex_Form_016_Entry - 1).Status = "N") Or
                 (dtIndex(dtIndex_Form_016_Entry - 1).Status = "Z") Then
                Else
                    Me.Width = CType(dtIndex(dtIndex_Form_016_Entry - 1).Width, Int32)
                    dtIndex(dtIndex_Form_016_Entry - 1).Mode = "O"
                End If
            Case Else

        End Select

    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        ' The button is disabled while the mode-specific work runs, so another click cannot reach
        ' it until that work returns.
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
    ''' Launches the registered target according to status and ID, records successful launches in
    ''' history, and warns beside the form on failure or for deleted and unused entries. Whatever
    ''' the outcome, it then collapses the form and asks the menu form to close.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim pdStartInfo As ProcessStartInfo = New ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_016_Entry - 1).Status
            Case Is = "A", "H"
                Select Case dtIndex(dtIndex_Form_016_Entry - 1).ID
                    Case Is = "F", "W"
                        ' For folder entries, dtOption_Select_29 0 starts the program's own
                        ' executable in dcProgram_Home_Dir with arguments "1 REG", after the path
                        ' has been stored in dtOption_Folder_01 and saved by
                        ' Friend_Module_Registry_Sub_Folder_Save. Any other value opens the folder
                        ' in Explorer.
                        Select Case dtOption_Select_29
                            Case 0

                                dtOption_Folder_01 = dtIndex(dtIndex_Form_016_Entry - 1).Path
                                Friend_Module_Registry_Sub_Folder_Save()

                                pdStartInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                pdStartInfo.Arguments = "1 " & "REG"
                                Try
                                    Process.Start(pdStartInfo)
                                    ' History is updated only after Process.Start returns without
                                    ' throwing, so failed launches are not recorded.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_016_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    ' Warnings are placed level with the form's top, just past its
                                    ' right edge. The Int16 conversions need these coordinates to
                                    ' stay within the Int16 range.
                                    dtShort_Msg_Top = CType(Me.Top, Int16)
                                    dtShort_Msg_Left = CType(Me.Left + Me.Width, Int16)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_016_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_016_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Msg_Top = CType(Me.Top, Int16)
                                    dtShort_Msg_Left = CType(Me.Left + Me.Width, Int16)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try
                        End Select

                    ' "C" opens the control panel and is not added to history.
                    Case Is = "C"
                        Try
                            Process.Start("control.exe")

                        Catch ex As Exception
                            dtShort_Msg_Top = CType(Me.Top, Int16)
                            dtShort_Msg_Left = CType(Me.Left + Me.Width, Int16)
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case Is = "L", "U"
                        Try
                            ' "L" and "U" pass the stored path straight to the shell, which opens
                            ' it with its associated program.
                            Process.Start(dtIndex(dtIndex_Form_016_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_016_Entry - 1).Path
                            Friend_Module_History_Data_Update()

                        Catch ex As Exception
                            dtShort_Msg_Top = CType(Me.Top, Int16)
                            dtShort_Msg_Left = CType(Me.Left + Me.Width, Int16)
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try

                    Case Is = "D"
                        Select Case dtIndex(dtIndex_Form_016_Entry - 1).Image_ID
                            ' Image_ID "P" runs the program whose path is stored in dtParg_Icon,
                            ' passing the entry path as its argument. The surrounding quotes keep
                            ' a path containing spaces as one argument, and dtParg_Icon_Entry is
                            ' left holding the one-based number used.
                            Case Is = "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_016_Entry - 1).Image_Number
                                pdStartInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                pdStartInfo.Arguments = """" & dtIndex(dtIndex_Form_016_Entry - 1).Path & """"
                                Try
                                    Process.Start(pdStartInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_016_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Msg_Top = CType(Me.Top, Int16)
                                    dtShort_Msg_Left = CType(Me.Left + Me.Width, Int16)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try
                            ' Other entries of ID "D" open their path through Explorer.
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_016_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_016_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Msg_Top = CType(Me.Top, Int16)
                                    dtShort_Msg_Left = CType(Me.Left + Me.Width, Int16)
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try
                        End Select

                End Select

            ' Deleted and unused entries only show a warning and start nothing.
            Case Is = "D"
                dtShort_Msg_Top = CType(Me.Top, Int16)
                dtShort_Msg_Left = CType(Me.Left + Me.Width, Int16)
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            Case Is = "N", "Z"
                dtShort_Msg_Top = CType(Me.Top, Int16)
                dtShort_Msg_Left = CType(Me.Left + Me.Width, Int16)
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            Case Else

        End Select

        ' This runs for every status, including failed launches and unknown statuses, so the menu
        ' is always asked to close after a click.
        Me.Width = 24
        dtIndex(dtIndex_Form_016_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles the check mark between "C" and a single space and repaints at once, so control image
    ''' 9 appears or disappears immediately.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        If dtIndex(dtIndex_Form_016_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_016_Entry - 1).Check = " "

        Else
            dtIndex(dtIndex_Form_016_Entry - 1).Check = "C"

        End If

        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' In Menu mode the small image button toggles between collapsed (24 pixels, Mode "C") and open
    ''' (stored width, Mode "O"). In Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_016_Entry - 1).Mode = "C" Then
                    Me.Width = CType(dtIndex(dtIndex_Form_016_Entry - 1).Width, Int32)
                    dtIndex(dtIndex_Form_016_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_016_Entry - 1).Mode = "C"
                End If

            Case "Mente"

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Only the right button is handled here, since left clicks go through the Click handler. In
    ''' Menu mode it shows the property view for entries in use and ignores unused ones. In Mente
    ''' mode it opens the edit dialog, which warns about unused entries itself.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        Dim pdIndex_Entry As Int16


        pdIndex_Entry = dtIndex_Form_016_Entry - 1

        If e.Button = MouseButtons.Right Then

            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(pdIndex_Entry).Status
                        Case = "N", "Z"
                            Return

                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                            Return

                    End Select

                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()

                Case Else

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Passes the form position, the entry record and the button record to the update dialog
    ''' through shared variables and shows the dialog modally. The form is disposed afterwards, so
    ''' the next call works with a fresh default instance. The edits are written back and
    ''' Folder_Mente_Form is asked to close only when the dialog leaves dtUpdate_Form_Return at "N".
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        If (dtIndex(dtIndex_Form_016_Entry - 1).Status = "N") Or
             (dtIndex(dtIndex_Form_016_Entry - 1).Status = "Z") Then

            dtShort_Msg_Top = CType(Me.Top, Int16)
            dtShort_Msg_Left = CType(Me.Left + Me.Width, Int16)
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        Else

            dtUpdate_Form_Call_Top = CType(Me.Top, Int16)
            dtUpdate_Form_Call_Left = CType(Me.Left, Int16)
            dtUpdate_Form_Call_Width = CType(Me.Width, Int16)
            dtIndex_Update = dtIndex(dtIndex_Form_016_Entry - 1)
            dtButton_Edit = ptButton_Index

            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()

            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_016_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Publishes the entry as dtIndex_Property and shows the property form modelessly, so this
    ''' handler returns at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()

        dtIndex_Property = dtIndex(dtIndex_Form_016_Entry - 1)
        Friend_Property_Messge_Form.Show()

    End Sub

    ''' <summary>
    ''' Offers a copy effect only for file-list data; other data keeps the default effect and the
    ''' drop is refused. Drops arrive only when Load or Control enabled AllowDrop.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy

        End If

    End Sub

    ''' <summary>
    ''' Collects up to two dropped paths into dtDrop_Path, tagging folders "P" and files "F" and
    ''' skipping paths that do not exist. It then restarts a 500 ms timer, and
    ''' Friend_Drop_Timer_016_Tick does the actual index building.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        ' Stopping the timer first keeps a pending tick from an earlier drop from running on this
        ' drop's data.
        Friend_Drop_Timer_016.Stop()
        Friend_Drop_Timer_016.Enabled = False

        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim folders As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each fileLoop As String In folders
                If System.IO.Directory.Exists(fileLoop) Then

                    dtDrop_Index_Use_Entry = CType(dtDrop_Index_Use_Entry + 1, Int16)
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = fileLoop

                ElseIf System.IO.File.Exists(fileLoop) Then
                    dtDrop_Index_Use_Entry = CType(dtDrop_Index_Use_Entry + 1, Int16)
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = fileLoop

                Else

                End If

                ' For example, dropping three folders stores the first two, sets
                ' dtDrop_Index_Status to "O" on the second and never examines the third. One
                ' folder plus one missing path gives a count of 1.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If

            Next

            e.Effect = DragDropEffects.Copy
        End If

        ' Deferring the work to the tick lets the drop handler return before the index is rebuilt.
        Friend_Drop_Timer_016.Interval = 500
        Friend_Drop_Timer_016.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs once per drop. It builds an index record from the collected paths and stores it in this
    ''' form's entry, or shows a warning if no usable path was dropped.
    ''' </summary>
    Private Sub Friend_Drop_Timer_016_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_016.Tick
        Dim pdDrop_Bottom_Dm As Int16

        Friend_Drop_Timer_016.Stop()
        Friend_Drop_Timer_016.Enabled = False


        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first dropped path becomes an index even when
            ' two were collected. The loop bound is read after
            ' Friend_Module_Master_Index_Height_Size_Make, so it runs once unless that call
            ' changes dtDrop_Index_Use_Entry.
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            pdDrop_Bottom_Dm = dtDrop_Index_Use_Entry

            For dtDrop_Index_Entry = 1 To pdDrop_Bottom_Dm
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' dtIndex_Param carries the record into and out of the two module calls that build
                ' the index and its button, and the result is copied back into dtIndex_Drop.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)

                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()

                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param

            Next dtDrop_Index_Entry

            ' The new record replaces this entry entirely, except that an existing "A" anchor is
            ' kept; any other anchor becomes "N".
            If dtIndex(dtIndex_Form_016_Entry - 1).Anchor = "A" Then
                dtIndex(dtIndex_Form_016_Entry - 1) = dtIndex_Drop(0)
                dtIndex(dtIndex_Form_016_Entry - 1).Anchor = "A"

            Else
                dtIndex(dtIndex_Form_016_Entry - 1) = dtIndex_Drop(0)
                dtIndex(dtIndex_Form_016_Entry - 1).Anchor = "N"
            End If

            ' Folder_Mente_Form is asked to close, as after an accepted dialog edit.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

        Else

            dtShort_Msg_Top = CType(Me.Top, Int16)
            ' This warning is offset 36 pixels from the form's left edge, rather than from its
            ' right edge as elsewhere.
            dtShort_Msg_Left = CType(Me.Left + 36, Int16)
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End If

    End Sub
End Class
